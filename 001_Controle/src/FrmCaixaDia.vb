' Builds, edits and stores the daily cash summary of one cash session for one module (T, F, M or
' C). On load the current cash id comes from FrmMenuPrincipal and CaixaAnterior finds the previous
' one. LER_CAIXA then runs CAIXA, which calls MontarDGV, fills the grid from one UNION query and
' calls Format_coluna for the totals. GRAVAR_CAIXADIA rewrites relatorio_caixa from the grid, plus
' a closing-balance row that the next session reads as its opening balance. Grid edits and
' deletions save again, while compensation edits update movimento through SubUpdateCompensado. A
' double-click swaps in a per-client report, and relCheq and Erro block saving and export while
' the grid does not hold the summary.
Imports System.Globalization
Imports MySql.Data.MySqlClient

Public Class FrmCaixaDia
    ''' <summary>
    ''' Current cash id. It is taken from FrmMenuPrincipal.caixa_id on load and used in every
    ''' movimento and relatorio_caixa filter, in the delete and inserts of GRAVAR_CAIXADIA and in
    ''' the closing-balance description "SALDO DO CAIXA_" + id.
    ''' </summary>
    Dim CAIX_ID As Integer = 0
    Dim USUA_NOME As String = Nothing
    ''' <summary>
    ''' Set by the caller before the form loads. "T", "F", "M" and "C" choose the query branch in
    ''' CAIXA, the rc_ma_status written by GRAVAR_CAIXADIA and how many leading rows the Delete key
    ''' protects. With any other value no branch matches and CAIXA is left with SQL = Nothing.
    ''' </summary>
    Public MODULO_CAIXA_DIA As String = Nothing
    ''' <summary>
    ''' Id of the cash before CAIX_ID, or 0 when there is none. CAIXA uses it to find the
    ''' opening-balance row saved under that cash.
    ''' </summary>
    Dim CAIX_ID_ANT As Integer = 0
    Dim Comando As MySqlCommand = Nothing
    Dim Adaptor As MySqlDataAdapter = Nothing
    Dim Ds = New DataSet
    ''' <summary>
    ''' Public and assigned nowhere in this class.
    ''' </summary>
    Public resumo_diario As String = Nothing
    ''' <summary>
    ''' Set by MontarDGV when the columns cannot be added and by CAIXA when the query fails. While
    ''' it is True, CAIXA stops and GRAVAR_CAIXADIA saves nothing. MontarDGV clears it at the start
    ''' of every reload.
    ''' </summary>
    Dim Erro As Boolean = False
    ''' <summary>
    ''' Copy of the module made by CAIXA. Format_coluna reads it to decide whether the amount to
    ''' receive enters the net balance.
    ''' </summary>
    Dim TIPOCAIXA As String = ""
    Dim CellValue As String = Nothing
    ''' <summary>
    ''' Running totals that Format_coluna zeroes and rebuilds from the grid on every call. They end
    ''' up in LblSomme, LblValCaixa and LblValReceber.
    ''' </summary>
    Dim ValorTotal As Decimal = 0
    Dim ValorLiquido As Decimal = 0
    Dim ValorAReceber As Decimal = 0
    Dim ValorAPagar As Decimal = 0
    ''' <summary>
    ''' Value of the row Format_coluna is looking at, taken from column 1 (Valor). It is 0 when the
    ''' cell does not convert to Decimal.
    ''' </summary>
    Dim rcvalor_dup As Decimal = 0
    ''' <summary>
    ''' Set to 1 only while Frm_Excel is shown modally from BtnExcel_Click, then back to 0.
    ''' </summary>
    Public caixa_relatorio As Integer = 0
    ''' <summary>
    ''' Shared by the DELETE and all INSERTs of the grid rows in GRAVAR_CAIXADIA, so they commit or
    ''' roll back together.
    ''' </summary>
    Dim transaction As MySqlTransaction = Nothing
    Dim strSQL As String = String.Empty
    ''' <summary>
    ''' Row and column of the cell being edited or deleted. CellBeginEdit, KeyDown and
    ''' CellContentClick set them; CellEndEdit and SubUpdateCompensado read RowsEdit instead of the
    ''' event arguments.
    ''' </summary>
    Dim RowsEdit As Integer = 0
    Dim ColumEdit As Integer = 0
    ''' <summary>
    ''' True while CellContentClick handles a click in the Compensado column. GRAVAR_CAIXADIA
    ''' returns at once while it is set, so committing the checkbox does not resave the whole grid.
    ''' </summary>
    Dim UpdateCompensado As Boolean = False
    ''' <summary>
    ''' 1 when the Compensado checkbox is ticked, else 0. It is written straight into the UPDATE of
    ''' movimento.
    ''' </summary>
    Dim mo_compensado As Integer = 0
    ''' <summary>
    ''' Card number used in the WHERE clause of the compensation UPDATE. As an Integer, Nothing
    ''' starts it at 0.
    ''' </summary>
    Dim numero As Integer = Nothing
    Dim cpf As String = Nothing
    Dim Tp As Integer = 0
    Dim mo_documento As String = Nothing
    ''' <summary>
    ''' Compensation date in the form the UPDATE sends: "yyyy/MM/dd" after conversion, or
    ''' "0000/00/00" when the Data cell is empty.
    ''' </summary>
    Dim mo_data_compensado As String = Nothing
    ''' <summary>
    ''' mo_id of the movimento row to update, read from the hidden ID column.
    ''' </summary>
    Dim w_id As Integer
    ''' <summary>
    ''' True while the grid shows the report from RelatoriosCartoaJogadores instead of the summary.
    ''' It blocks Excel export and GRAVAR_CAIXADIA; LER_CAIXA clears it.
    ''' </summary>
    Dim relCheq As Boolean = False
    ''' <summary>
    ''' tp_id found by RelatoriosCartoaJogadores, kept as text because RelTipoPagamento pastes it
    ''' into an IN (...) list; for example tp_id 3 gives "mo_tipo_pag in (3)". "0" means no type
    ''' matched.
    ''' </summary>
    Dim mo_tipo_pag As String = Nothing


    ''' <summary>
    ''' Both panels start hidden; LER_CAIXA shows them again only for module F.
    ''' </summary>
    Private Sub FrmCaixaDia_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PanelFichas.Visible = False
        PanelAReceber.Visible = False
        CAIX_ID = FrmMenuPrincipal.caixa_id ' <=== CAIXA ATUAL
        ' The previous cash is the highest id below the current one (ids have gaps after a
        ' deletion), and its saved closing balance becomes this session's opening balance.
        CAIX_ID_ANT = CaixaAnterior(CAIX_ID) ' <=== CAIXA ANTERIOR

        USUA_NOME = MetodoConexao.USUARIO


        ' For CodigoEmp 5347 this block does nothing, and the steps below then load and save once.
        ' For any other value the load and save run here and again below; because GRAVAR_CAIXADIA
        ' deletes before inserting, the second save does not duplicate rows.
        If CodigoEmp = 5347 Then

        Else

            LER_CAIXA()
            TXT_IDCAIXA.Text = CAIX_ID
            GRAVAR_CAIXADIA()
        End If


        ' This sequence runs for every CodigoEmp, so the grid, totals and saved rows always end in
        ' the state of this second pass.
        PanelFichas.Visible = False
        PanelAReceber.Visible = False

        CAIX_ID = FrmMenuPrincipal.caixa_id ' <=== CAIXA ATUAL
        CAIX_ID_ANT = CaixaAnterior(CAIX_ID) ' <=== CAIXA ANTERIOR

        USUA_NOME = MetodoConexao.USUARIO

        LER_CAIXA()
        TXT_IDCAIXA.Text = CAIX_ID
        GRAVAR_CAIXADIA()


    End Sub
    ''' <summary>
    ''' The register before CXID, as FrmCaixa looks it up: the highest cx_id below it, 0 when none.
    ''' </summary>
    Private Function CaixaAnterior(ByVal CXID As Integer) As Integer
        Dim Comando = connection.CreateCommand()
        ' The shared connection is closed before it is opened, so the query works whether or not
        ' an earlier caller left it open.
        connection.Close()
        connection.Open()
        ' With saved cashes 118, 119 and 121 and CXID = 121, MAX(cx_id) below 121 is 119. For the
        ' lowest id MAX is NULL, and IFNULL turns it into 0.
        Comando.CommandText = "SELECT IFNULL(MAX(cx_id), 0) FROM caixa WHERE cx_id < @cx_id"
        Comando.Parameters.AddWithValue("@cx_id", CXID)
        CaixaAnterior = CInt(Comando.ExecuteScalar())
        connection.Close()
    End Function

    ''' <summary>
    ''' Reloads the grid for the current module. Clearing relCheq re-enables Excel export and saving
    ''' after a drill-down report.
    ''' </summary>
    Private Sub LER_CAIXA()
        relCheq = False
        ' CAIXA rebuilds the columns, runs the module query, fills the rows and calls
        ' Format_coluna, so the labels match the grid when it returns.
        CAIXA(CAIX_ID, MODULO_CAIXA_DIA, USUA_NOME, CAIX_ID_ANT)
        If MODULO_CAIXA_DIA = "F" Then
            ' Only the F module shows the chip counts and the to-receive panel. For the other
            ' modules the panels keep whatever visibility they had.
            VerificarTrancoesFichas(CAIX_ID)
            PanelFichas.Visible = True
            PanelAReceber.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the designer column objects. Failures while clearing are ignored. If
    ''' the columns cannot be re-added, Erro makes CAIXA stop and GRAVAR_CAIXADIA skip the save.
    ''' </summary>
    Private Sub MontarDGV()
        Erro = False
        Try
            ' A bound grid does not allow Rows.Clear, so the DataSource is dropped first. Failures
            ' in these three clears are ignored because a fresh grid has nothing to clear.
            DgvListado.DataSource = Nothing
        Catch ex As Exception
        End Try
        Try
            DgvListado.Rows.Clear()
        Catch ex As Exception
        End Try

        Try
            ' Removing the columns lets the designer column objects be added again, including
            ' after RelatoriosCartoaJogadores replaced them with seven generated columns.
            DgvListado.Columns.Clear()
        Catch ex As Exception
        End Try

        DgvListado.AllowDrop = True
        DgvListado.AllowUserToOrderColumns = True
        DgvListado.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DgvListado.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        DgvListado.BackgroundColor = Color.White
        DgvListado.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

        ' An autosized grid takes no new columns while it shows the new-row placeholder (Mono throws);
        ' CAIXA turns the placeholder back on once the rows are in.
        DgvListado.AllowUserToAddRows = False
        Try
            ' This order fixes the column indexes that other methods use by number: 0 Descricão, 1
            ' Valor, 8 Data and 9 Compensado. Tb_KeyPress, Format_coluna and CellContentClick
            ' depend on them.
            DgvListado.Columns.AddRange(Descrição, Valor, ID, Documento, Torneio, Cartao, manual, TipoPag, Data, Compensado)
        Catch ex As Exception
            Erro = True
            Exit Sub
        End Try

        DgvListado.Dock = DockStyle.Fill
        ' Kept disabled while CAIXA fills it; CAIXA enables it and makes it editable once the rows
        ' are in.
        DgvListado.Enabled = False
        DgvListado.GridColor = Color.Black
        DgvListado.Location = New Point(0, 0)
        DgvListado.MultiSelect = False
        DgvListado.Name = "DgvListado"
        DgvListado.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Sunken
        DgvListado.RowHeadersVisible = False
        DgvListado.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DgvListado.Size = New Size(450, 281)
        DgvListado.TabIndex = 10048

        ' Lookups by name elsewhere use "Descricão", the same spelling as the SQL column alias,
        ' not the identifier Descrição.
        Descrição.HeaderText = "Descricão"
        Descrição.Name = "Descricão"
        Descrição.Width = 106

        Valor.HeaderText = "Valor"
        Valor.Name = "Valor"
        Valor.Width = 76

        ID.HeaderText = "ID"
        ID.Name = "ID"
        ID.Width = 52

        Documento.HeaderText = "Documento"
        Documento.Name = "Documento"
        Documento.Width = 67

        Torneio.HeaderText = "Torneio"
        Torneio.Name = "Torneio"
        Torneio.Width = 95

        Cartao.HeaderText = "Cartao"
        Cartao.Name = "Cartao"
        Cartao.Width = 88

        manual.HeaderText = "manual"
        manual.Name = "manual"
        manual.Width = 97

        TipoPag.HeaderText = "TipoPag"
        TipoPag.Name = "TipoPag"

        Data.HeaderText = "Data"
        Data.Name = "Data"
        Data.Width = 73

        Compensado.HeaderText = "Compensado"
        Compensado.Name = "Compensado"
        Compensado.Width = 123

    End Sub

    ''' <summary>
    ''' Builds one UNION query for the module in CXMOD and copies each result row into the grid. All
    ''' SELECTs of a branch return the same columns in the same order (T and M eight, F ten with
    ''' Data and Compensado), because UNION needs that. The manual column marks the origin of a row
    ''' for Format_coluna: "0" computed, "1" stored manual row, "2" returned chips, "3" received
    ''' payment, "4" amount to receive.
    ''' </summary>
    Private Sub CAIXA(ByVal CXID As Integer, ByVal CXMOD As String, ByVal CXUSUA As String, ByVal CXIDANT As Integer)

        ' Saved before anything can fail, so Format_coluna always sees the module of the last
        ' load.
        TIPOCAIXA = CXMOD
        MontarDGV()
        ' When the columns could not be added, no query runs and Erro stays True, so
        ' GRAVAR_CAIXADIA will not overwrite the saved rows with an empty grid.
        If Erro = True Then Exit Sub

        Dim SQL As String = Nothing
        connection3.Close()
        connection3.Open()
        ' Must match the description GRAVAR_CAIXADIA writes for the closing balance. The opening
        ' balance of cash N is the row saved under the previous cash, so cash 120 after 119 reads
        ' "SALDO DO CAIXA_119".
        Dim SqlSaldoCaixaAnt As String = "SALDO DO CAIXA_" + CXIDANT.ToString

        ' SQL factor applied to each payment-type sum: tp_diminiur_no_cx, with 0 treated as 1. A
        ' type stored with -1 turns a received sum of 50.00 into -50.00; a type stored with 0
        ' keeps 50.00.
        Dim Trocado As String = "if(tp_diminiur_no_cx=0,1,tp_diminiur_no_cx)"

        ' Left empty, so "sum(mo_pago" + Sqlfiltro + ")" becomes plain sum(mo_pago).
        Dim Sqlfiltro As String = ""

        '==========================================================================================================================
        '                              T O R N E I O
        '==========================================================================================================================
        If CXMOD = "T" Then

            ' The T module has no document, date or compensation data, so these columns are
            ' hidden.
            DgvListado.Columns("Documento").Visible = False
            DgvListado.Columns("Data").Visible = False
            DgvListado.Columns("Compensado").Visible = False

            Dim a6 As String = Nothing
            Dim sql_mo_valor As String = Nothing

            ' One row per client (grouped by mo_cpf) of open tournament entries. The amount is the
            ' negated debt: sum of quantity times value, minus sum paid, minus the gratuity. Three
            ' entries of 100 with 200 paid and no gratuity give -100.00, and a NULL result gives
            ' 0. The " | TEM A PAGAR" text is what Format_coluna keys on.
            a6 = " SELECT
                                    IF((cl_apelido <> ''),CONCAT (cl_apelido,'-',cl_nome,' | TEM A PAGAR : ') ,
                                    CONCAT (cl_nome,' | TEM A PAGAR : ')) AS 'Descricão',
                                    IF(CAST(SUM(mo_quantidade * mo_valor)-SUM(mo_pago)-mo_valor_gratuito As Decimal(10,2)) IS NULL,
                                    0,CAST((SUM(mo_quantidade * mo_valor)-SUM(mo_pago)-mo_valor_gratuito)* -1 AS Decimal(10,2))) AS Valor,
                                    ' ' AS ID, cl_cpf AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,'0' AS TipoPag
                                    FROM  movimento
                                    LEFT JOIN cliente ON cl_cpf = mo_cpf
                                    where mo_cx_id =" + CXID.ToString + "
                                    AND mo_ma_status = 'T'
                                    AND mo_status='A'
                                    AND mo_usuario <>''''
                                    GROUP BY mo_cpf "


            ' Rows come from the opening balance of the previous cash (matched by @SaldoAnt),
            ' payment-type sums of this cash, the client debts in a6, associates and social-action
            ' sums per payment type, and the manual rows saved earlier. Because this is UNION and
            ' not UNION ALL, fully identical rows appear once.
            SQL = "SELECT 'SALDO DO CAIXA' as 'Descricão', IF(rc_valor IS NULL,0,rc_valor ) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,'0' as TipoPag " _
                & " FROM relatorio_caixa WHERE rc_cx_id=" + CXIDANT.ToString + " AND rc_ma_status=@CXMOD and rc_usuario <>''''  AND rc_descricao=@SaldoAnt " _
                & "UNION SELECT tp_descricao as Descricão, IF(sum(mo_pago" + Sqlfiltro + ") IS NULL,0,(sum(mo_pago" + Sqlfiltro + ")* " + Trocado + ")) AS Valor,' ' AS ID, ' ' AS Documento, " _
                & "' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag " _
                & " FROM tipospagamentos " _
                & " LEFT JOIN movimento ON  mo_tipo_pag=tp_id " _
                & " where mo_ma_status = @CXMOD and mo_cx_id = " + CXID.ToString + " and mo_usuario <>'''' GROUP BY tp_id,mo_tipo_pag " _
                & "UNION " + a6 + "" _
                & "UNION SELECT IF(CONCAT('ASSOCIADOS-', tp_descricao) IS NULL,'ASSOCIADOS',CONCAT('ASSOCIADOS-', tp_descricao)) as Descricão, IF(sum(ra_valor_assoc) IS NULL,0,(sum(ra_valor_assoc)*" + Trocado + ")) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag " _
                & " FROM relatorio_associados LEFT JOIN tipospagamentos ON  tp_id=ra_tipopag" & _
                " WHERE  ra_cx_id = " + CXID.ToString + " and ra_fechamento=1 and ra_usuario <>'''' GROUP BY ra_tipopag " _
                & "UNION SELECT IF(CONCAT('ACAO SOCIAL-', tp_descricao) IS NULL,'ACAO SOCIAL',CONCAT('ACAO SOCIAL-', tp_descricao)) as Descricão, IF(sum(rac_valor) IS NULL,0,(sum(rac_valor)* " + Trocado + ")) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag " _
                & " FROM relatorio_acaosocial LEFT JOIN tipospagamentos ON  tp_id=ra_tipopag" & _
                " WHERE  rac_cx_id = " + CXID.ToString + " and rac_fechamento=1 and ra_usuario <>'''' GROUP BY ra_tipopag " _
                & "UNION " _
                & "SELECT rc_descricao as Descricão, IF(rc_valor IS NULL,0,rc_valor) AS Valor,rc_id AS ID,rc_cpf AS Documento, rc_tr_id AS Torneio,rc_cartao AS Cartao,rc_manual as manual,'0' as TipoPag" _
                & " FROM relatorio_caixa WHERE rc_cx_id =" + CXID.ToString + " AND rc_ma_status=@CXMOD AND rc_usuario <>'''' AND rc_manual=1" & ";"

            '==========================================================================================================================
            '                              F I C H A S
            '==========================================================================================================================
        ElseIf CXMOD = "F" Then
            ' Only the F module shows Documento, Data and Compensado, which the received rows use
            ' for the compensation checkbox and date.
            DgvListado.Columns("Documento").Visible = True
            DgvListado.Columns("Data").Visible = True
            DgvListado.Columns("Compensado").Visible = True


            '******************************RELATORIO DE ANALITICO DE A RECEBER **********************************
            Dim a7 As String = Nothing
            Dim rol As String = Nothing


            ' Per client chip balance for this cash. When returned minus bought is positive the
            ' value is 0; otherwise it is returned − bought − received + paid, rounded to whole
            ' units. Ten chips bought, four returned, nothing paid or received gives 4 − 10 = -6.
            a7 = " SELECT
                                    IF((cl_apelido <> ''),CONCAT (cl_apelido,'-',cl_nome,' | TEM A PAGAR : ') ,
                                    CONCAT (cl_nome,' | TEM A PAGAR : ')) AS 'Descricão',
                                    IF(SUM(mo_devolvidas-mo_quantidade)>0,0,
                                    CAST(SUM((mo_devolvidas-mo_quantidade-mo_recebido+mo_pago)) AS DECIMAL(10,0))) AS Valor,
                                    ' ' AS ID, cl_cpf AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' AS manual,
                                    '0' AS TipoPag,' ' AS Data, 0 AS Compensado
                                    FROM  movimento
                                    LEFT JOIN cliente ON cl_cpf = mo_cpf
                                    WHERE mo_cx_id =" + CXID.ToString + " 
                                    AND mo_ma_status = 'F'
                                    AND mo_status='A'
                                    AND mo_usuario <>''''
                                    GROUP BY mo_cpf "


            ' Received amounts, all negated and marked manual "3". Payment type 7 is listed one
            ' movement at a time with its id, document, card, date and compensation flag, so each
            ' can be compensated; every other type is summed into one "RECEBIDO EM" row per type
            ' with no id.
            rol = "SELECT IF((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' | RECEBIDO EM ', tp_descricao,' : ') ,
                                   CONCAT (cl_nome,' | RECEBIDO EM ', tp_descricao,' : ')) as 'Descricão',
                                   -mo_recebido AS Valor,mo_id AS ID, mo_documento AS Documento, ' ' AS Torneio,mo_cartao AS Cartao,
                                   '3' AS manual,mo_tipo_pag AS TipoPag,mo_data_compensado AS Data,
                                    mo_compensado AS Compensado
                                    FROM movimento
                                    LEFT JOIN cliente ON cl_cpf = mo_cpf
                                    LEFT JOIN tipospagamentos ON tp_id=mo_tipo_pag
                                    WHERE mo_cx_id=" + CXID.ToString + " 
                                    AND mo_tipo_pag=7
                                    AND mo_ma_status='F'
                                    AND mo_recebido>0
                                    UNION
                                    SELECT CONCAT('RECEBIDO EM ', tp_descricao,' : ') AS 'Descricão',
                                    -SUM(mo_recebido) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,0 AS Cartao,
                                    '3' as manual,mo_tipo_pag as TipoPag,mo_data_compensado As Data,
                                    mo_compensado as Compensado
                                    FROM movimento
                                    LEFT JOIN cliente ON cl_cpf = mo_cpf
                                    LEFT JOIN tipospagamentos ON tp_id=mo_tipo_pag
                                    WHERE mo_cx_id=" + CXID.ToString + "
                                    AND mo_ma_status='F'
                                    AND mo_recebido>0
                                    AND mo_tipo_pag<>7
                                    GROUP BY mo_tipo_pag
                                    "

            ' F rows, in order: opening balance, payment-type sums, "Fichas do Bar" (what module M
            ' received with type 4 in this cash), client balances from a7, amounts to receive,
            ' returned chips, received amounts from rol, and stored manual rows.
            SQL = "SELECT 'SALDO DO CAIXA' as 'Descricão', IF(rc_valor IS NULL,0,rc_valor ) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,'0' as TipoPag" _
                & ",' ' As Data, 0 as Compensado " _
                & " FROM relatorio_caixa WHERE rc_cx_id=" + CXIDANT.ToString + " AND rc_ma_status=@CXMOD and rc_usuario <>''''  AND rc_descricao=@SaldoAnt " _
                & "UNION SELECT tp_descricao as Descricão, IF(sum(mo_pago" + Sqlfiltro + ") IS NULL,0,(sum(mo_pago" + Sqlfiltro + ")* " + Trocado + ")) AS Valor,' ' AS ID, ' ' AS Documento, " _
                & "' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag" _
                & ",' ' As Data, 0 as Compensado  " _
                & " FROM tipospagamentos " _
                & " LEFT JOIN movimento ON  mo_tipo_pag=tp_id " _
                & " where mo_ma_status = @CXMOD and mo_cx_id = " + CXID.ToString + " and mo_usuario <>'''' GROUP BY tp_id,mo_tipo_pag " _
                & "UNION SELECT 'Fichas do Bar' as 'Descricão', IF(sum(mo_pago) IS NULL,0,(sum(mo_pago)* " + Trocado + ")) AS Valor,' ' AS ID, ' ' AS Documento, " _
                & "' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag " _
                & ",' ' As Data, 0 as Compensado " _
                & " FROM tipospagamentos " _
                & " LEFT JOIN movimento ON  mo_tipo_pag=tp_id " _
                & " where mo_ma_status = 'M' and tp_id = 4 and mo_cx_id = " + CXID.ToString + " and mo_usuario <>'''' " _
                & "UNION " + a7 + "" _
                & "UNION SELECT IF((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' | TEM A RECEBER') ,concat (cl_nome,' | TEM A RECEBER ')) AS 'Descricão',
CAST((sum(mo_pago+mo_devolvidas-mo_quantidade)-sum(mo_recebido)) as DECIMAL(10,0)) as Valor,
' ' AS ID,
mo_cpf AS Documento,
' ' AS Torneio,
'' AS Cartao,
'4' AS manual,
'0' as TipoPag,
' ' As Data,
0 AS Compensado
FROM(movimento, material, cliente)
WHERE mo_cx_id =" + CXID.ToString + "
AND mo_codmat = ma_codmat
AND ma_status = 'F'
AND mo_ma_status = 'F'
AND mo_cpf = cl_cpf
AND (SELECT CAST((SUM(mo_pago+mo_devolvidas-mo_quantidade)-SUM(mo_recebido)) AS DECIMAL(10,0)) FROM movimento WHERE  mo_ma_status = 'F' AND mo_cpf = cl_cpf)>0 " _
                & " GROUP BY mo_cartao,mo_status " _
                & "UNION SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' | DEVOLIDOS : ') ,concat (cl_nome,' | DEVOLIDOS : ')) as 'Descricão',mo_devolvidas AS Valor,' ' AS ID, mo_cpf AS Documento, ' ' AS Torneio,mo_cartao AS Cartao,'2' as manual,'0' as TipoPag" _
                & ",' ' As Data, 0 as Compensado " _
                 & " FROM movimento" _
                 & " LEFT JOIN cliente ON cl_cpf = mo_cpf" _
                 & " WHERE mo_cx_id=" + CXID.ToString + " AND mo_ma_status='F' AND mo_devolvidas>0  and mo_usuario <>''''  " _
                 & "UNION " + rol + "" _
                 & "UNION " _
                 & "SELECT rc_descricao as Descricão, IF(rc_valor IS NULL,0,rc_valor) AS Valor,rc_id AS ID,rc_cpf AS Documento, rc_tr_id AS Torneio,rc_cartao AS Cartao,rc_manual as manual,'0' as TipoPag" _
                 & ",' ' As Data, 0 as Compensado " _
                & " FROM relatorio_caixa WHERE rc_cx_id =" + CXID.ToString + " AND rc_ma_status=@CXMOD AND rc_usuario <>'''' AND rc_manual=1; "

            '==========================================================================================================================
            '                             bar Copa
            '==========================================================================================================================
        ElseIf CXMOD = "M" Then

            DgvListado.Columns("Documento").Visible = False
            DgvListado.Columns("Data").Visible = False
            DgvListado.Columns("Compensado").Visible = False

            ' Unlike T and F, the M opening balance is filtered on rc_usuario = @CXUSUA. "Custo de
            ' Produtos" is the negated sum of quantity times purchase price, and "Total dos
            ' devedores" is the negated open amount of status A movements.
            SQL = "Select 'SALDO DO CAIXA' as 'Descricão', IF(rc_valor IS NULL,0,rc_valor ) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,'0' as TipoPag " _
                & " FROM relatorio_caixa WHERE rc_cx_id=" + CXIDANT.ToString + " AND rc_ma_status=@CXMOD and rc_usuario =@CXUSUA  AND rc_descricao=@SaldoAnt " _
                & "UNION SELECT tp_descricao as 'Descricão', IF(sum(mo_pago" + Sqlfiltro + ") IS NULL,0,(sum(mo_pago" + Sqlfiltro + ")* " + Trocado + ")) AS Valor,' ' AS ID, ' ' AS Documento, " _
                & "' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag " _
                & " FROM tipospagamentos " _
                & " LEFT JOIN movimento ON  mo_tipo_pag=tp_id " _
                & " where mo_ma_status = @CXMOD  and mo_cx_id = " + CXID.ToString + " and mo_usuario <>'''' GROUP BY tp_id,mo_tipo_pag " _
                & "UNION SELECT 'Custo de Produtos' as 'Descricão', IF((sum(mo_quantidade*mo_compra)*-1) IS NULL,0,(sum(mo_quantidade*mo_compra)*-1)) AS Valor,' ' AS ID, ' ' AS Documento, " _
                & "' ' AS Torneio,' ' AS Cartao,'0' as manual,0 as TipoPag " _
                & " FROM movimento " _
                & " where mo_ma_status = @CXMOD and mo_cx_id = " + CXID.ToString + " and mo_usuario <>'''' " _
              & "UNION SELECT 'Total dos devedores' as Descricão, IF(cast(sum(mo_quantidade * mo_valor-(mo_pago+mo_devolvidas+mo_desc-mo_valortaxa)) as DECIMAL(10,2)) IS NULL,0,cast((sum(mo_quantidade * mo_valor-(mo_pago+mo_devolvidas+mo_desc-mo_valortaxa))*-1) as DECIMAL(10,2))) AS Valor,' ' AS ID, ' ' AS Documento, " _
               & "' ' AS Torneio,' ' AS Cartao,'0' as manual,'0' as TipoPag " _
                & " FROM  movimento where mo_cx_id =" + CXID.ToString + "  and mo_ma_status = @CXMOD and mo_status='A' " & _
                " and mo_usuario <>'''' " _
              & "UNION SELECT rc_descricao as Descricão, IF(rc_valor IS NULL,0,rc_valor) AS Valor,rc_id AS ID,rc_cpf AS Documento, rc_tr_id AS Torneio,rc_cartao AS Cartao,rc_manual as manual,'0' as TipoPag" _
                & " FROM relatorio_caixa WHERE rc_cx_id =" + CXID.ToString + " AND rc_ma_status=@CXMOD AND rc_usuario <>'''' AND rc_manual=1" & ";"
            '==========================================================================================================================
            '                              caixa ASSOCIADOS
            '==========================================================================================================================
        ElseIf CXMOD = "C" Then
            ' Module C lists only the associates' totals per payment type for this user. It has no
            ' opening balance and no manual rows, and its UNION-less query leaves the column
            ' visibility as MontarDGV set it.
            SQL = "SELECT IF(CONCAT('ASSOCIADOS-', tp_descricao) IS NULL,'ASSOCIADOS',CONCAT('ASSOCIADOS-', tp_descricao)) as Descricão, IF(sum(ra_valor_assoc) IS NULL,0,sum(ra_valor_assoc)) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag " _
                & " FROM relatorio_associados LEFT JOIN tipospagamentos ON  tp_id=ra_tipopag" & _
                " WHERE  ra_cx_id = " + CXID.ToString + " and ra_fechamento=1 and ra_usuario =@CXUSUA GROUP BY ra_tipopag "
        End If

        ' The local Comando shadows the class field of the same name; only the local command is
        ' used here.
        Dim Comando = connection3.CreateCommand()
        Dim Qread As MySqlDataReader = Nothing
        connection3.Close()
        connection3.Open()
        Try
            Comando.CommandText = SQL
            ' If(x, "") sends an empty string instead of Nothing when the module or user is unset.
            ' @SaldoAnt carries "SALDO DO CAIXA_" plus the previous id.
            Comando.Parameters.AddWithValue("@CXMOD", If(CXMOD, ""))
            Comando.Parameters.AddWithValue("@CXUSUA", If(CXUSUA, ""))
            Comando.Parameters.AddWithValue("@SaldoAnt", SqlSaldoCaixaAnt)
            Qread = Comando.ExecuteReader()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Clube Exemplo - CAIXA TORNEIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On a failed query the grid keeps its columns but no rows, and Erro stops
            ' GRAVAR_CAIXADIA from saving that empty state.
            Erro = True
            Exit Sub
        End Try

        ' These locals shadow the column fields with the same names inside this method. They are
        ' reset after every row, so a NULL column never inherits the previous row's value.
        Dim Descrição As String = Nothing
        Dim Valor As Decimal = 0
        Dim id As String = Nothing
        Dim documento As String = Nothing
        Dim torneio As String = Nothing
        Dim cartao As String = Nothing
        Dim manual As Integer = 0
        Dim tipopag As Integer = 0
        Dim Data As String = Nothing
        Dim Compensado As Integer = 0

        While Qread.Read
            If Not IsDBNull(Qread("Descricão")) Then
                Descrição = Qread("Descricão")
            End If
            If Not IsDBNull(Qread("Valor")) Then
                Valor = Qread("Valor")
            End If
            If Not IsDBNull(Qread("ID")) Then
                id = Qread("ID")
            End If
            If Not IsDBNull(Qread("Documento")) Then
                documento = Qread("Documento")
            End If
            If Not IsDBNull(Qread("Torneio")) Then
                torneio = Qread("Torneio")
            End If
            If Not IsDBNull(Qread("Cartao")) Then
                cartao = Qread("Cartao")
            End If
            If Not IsDBNull(Qread("manual")) Then
                manual = Qread("manual")
            End If
            If Not IsDBNull(Qread("TipoPag")) Then
                tipopag = Qread("TipoPag")
            End If
            ' Data and Compensado are read inside a Try because the T, M and C queries do not
            ' return those columns. There, and when Data is not a date, Data becomes Nothing and
            ' Compensado stays 0.
            Try
                If Not IsDBNull(Qread("Data")) Then
                    Data = Qread("Data")
                End If
                If Not IsDBNull(Qread("Compensado")) Then
                    Compensado = Qread("Compensado")
                End If
                If Not Trim(Data) = Nothing Then
                    Data = CDate(Data).ToString("dd/MM/yyyy")
                End If
            Catch ex As Exception
                Data = Nothing
            End Try
            ' Rows with an empty description are skipped. "TEM A RECEBER" rows are kept only when
            ' this cash's group value is positive; a group of -5 is dropped even if the client's
            ' overall balance passed the SQL filter.
            If Not Trim(Descrição) = Nothing Then
                If Descrição.Contains("| TEM A RECEBER") Then
                    If Valor > 0 Then
                        DgvListado.Rows.Add(Descrição, Valor, id, documento, torneio, cartao, manual, tipopag, Data, Compensado)
                    End If
                Else
                    DgvListado.Rows.Add(Descrição, Valor, id, documento, torneio, cartao, manual, tipopag, Data, Compensado)
                End If
            End If
            Descrição = Nothing
            Valor = 0
            id = Nothing
            documento = Nothing
            torneio = Nothing
            cartao = Nothing
            manual = 0
            tipopag = 0
            Data = Nothing
            Compensado = 0
            ' Hidden on every row read; when the query returns no rows the loop never runs, and
            ' these columns stay visible and Valor unformatted.
            DgvListado.Columns("ID").Visible = False
            DgvListado.Columns("Torneio").Visible = False
            DgvListado.Columns("Cartao").Visible = False
            DgvListado.Columns("manual").Visible = False
            DgvListado.Columns("TipoPag").Visible = False

            DgvListado.Columns("Valor").DefaultCellStyle.Format = "c2"
        End While
        connection3.Close()
        ' The new-row placeholder is turned back on only now, once every row is in; from here the
        ' user can type extra manual rows.
        DgvListado.AllowUserToAddRows = True
        DgvListado.Enabled = True
        DgvListado.ReadOnly = False
        Format_coluna()

    End Sub
    ''' <summary>
    ''' Recomputes every total from the current cell values and restyles each row by description,
    ''' value sign, payment type and manual code. It runs after every load, edit and delete, so
    ''' totals always follow what the grid shows, including unsaved typing.
    ''' </summary>
    Sub Format_coluna()
        DgvListado.Refresh()
        ValorTotal = 0
        ValorLiquido = 0
        ValorAReceber = 0
        ValorAPagar = 0
        ' RowCount includes the new-row placeholder; its empty cells convert to 0 and add nothing.
        For lin As Integer = 0 To DgvListado.RowCount - 1
            rcvalor_dup = 0
            CellValue = Nothing
            If DgvListado.Rows(lin).Cells("manual").Value = "0" Then
                DgvListado.Rows(lin).ReadOnly = False
            Else
                DgvListado.Rows(lin).ReadOnly = False
            End If

            Try
                ' Cells(1) is Valor. After CellEndEdit it holds N2 text, which converts with the
                ' current culture, and anything that does not convert counts as 0.
                rcvalor_dup = DgvListado.Rows(lin).Cells(1).Value
            Catch ex As Exception
                rcvalor_dup = 0
            End Try

            CellValue = DgvListado.Rows(lin).Cells(0).Value

            ' Negative rows with a description are pale red; later checks in this loop can recolor
            ' the same row.
            If rcvalor_dup < 0 Then
                If CellValue <> Nothing Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.PaleVioletRed
                Else
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.White
                End If
            Else
                DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.White
            End If

            If Not Trim(CellValue) = Nothing Then
                If CellValue = "Total dos devedores" Or CellValue.Contains(" | TEM A PAGAR") Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.Red
                    DgvListado.Rows(lin).DefaultCellStyle.ForeColor = Color.White
                End If
            End If

            If CellValue = "Total dos devedores" Then
                DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.Red
            End If

            ' Hidden rows are still visited, so their values can still enter ValorTotal through
            ' the branches below.
            If CellValue = "Pago clientes" Then
                DgvListado.Rows(lin).Visible = False

            Else
                DgvListado.Rows(lin).Visible = True
            End If

            ' Positive rows enter ValorTotal when their payment type is 1 or more. With type 0
            ' they enter only as "SALDO DO CAIXA". Zero or negative rows enter when manual is "0",
            ' or "1" with any description other than "Custo de Produtos". A manual row of 30 with
            ' type 0 is skipped here but added at the manual "1" check below; one of -20 is added
            ' in the Else branch.
            Dim tipo As Integer = DgvListado.Rows(lin).Cells("TipoPag").Value
            If rcvalor_dup > 0 Then
                If tipo = 1 Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.LightGreen
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 2 Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 3 Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.Moccasin
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 4 Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 5 Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 6 Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 7 Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 8 Or tipo > 8 Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                Else
                    If CellValue = "SALDO DO CAIXA" Then
                        ValorTotal += rcvalor_dup
                    End If
                End If
            Else
                If DgvListado.Rows(lin).Cells("manual").Value = "0" Or (DgvListado.Rows(lin).Cells("manual").Value = "1" And CellValue <> "Custo de Produtos") Then
                    ValorTotal += rcvalor_dup
                End If
            End If

            If CellValue = "Custo de Produtos" Then
                ValorLiquido += rcvalor_dup
            End If

            If DgvListado.Rows(lin).Cells("manual").Value <> "2" And DgvListado.Rows(lin).Cells("manual").Value <> "3" And DgvListado.Rows(lin).Cells("manual").Value <> "4" And DgvListado.Rows(lin).Cells("manual").Value <> "0" Then
                If CellValue <> "Total dos devedores" And CellValue <> "Custo de Produtos" And CellValue <> "Fichas do Bar" And CellValue <> "Pago clientes" And CellValue <> "JP" Then
                    ValorLiquido += rcvalor_dup
                End If
                If DgvListado.Rows(lin).Cells("manual").Value = "1" And rcvalor_dup > 0 Then
                    ValorTotal += rcvalor_dup
                End If
            End If
            Try

                ' Returned-chip rows (manual "2") and received rows (manual "3") are colored and
                ' made read-only so they are not edited as manual rows.
                If DgvListado.Rows(lin).Cells("manual").Value = "2" Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.Peru
                    DgvListado.Rows(lin).ReadOnly = True
                End If
            Catch ex As Exception
            End Try
            Try
                If DgvListado.Rows(lin).Cells("manual").Value = "3" Then
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.SkyBlue
                    DgvListado.Rows(lin).ReadOnly = True
                End If
            Catch ex As Exception
            End Try


            Try
                ' Only rows whose manual code is none of "0", "1", "2" or "4" (in practice the
                ' received rows, "3") get Compensado, Documento and Data opened;
                ' SubUpdateCompensado reads the compensation data from those cells.
                If Trim(DgvListado.Rows(lin).Cells("manual").Value) <> "0" And Trim(DgvListado.Rows(lin).Cells("manual").Value) <> "1" And DgvListado.Rows(lin).Cells("manual").Value <> "2" And DgvListado.Rows(lin).Cells("manual").Value <> "4" Then
                    DgvListado.Rows(lin).Cells("Compensado").ReadOnly = False
                    DgvListado.Rows(lin).Cells("Documento").ReadOnly = False
                    DgvListado.Rows(lin).Cells("Data").ReadOnly = False
                End If
            Catch ex As Exception

            End Try
            Try
                ' A row whose description is Nothing throws on Contains; each Try lets the loop go
                ' on to the next check.
                If CellValue.Contains(" | TEM A RECEBER") Then
                    ValorAReceber += rcvalor_dup
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.Blue
                    DgvListado.Rows(lin).DefaultCellStyle.ForeColor = Color.White
                    DgvListado.Rows(lin).ReadOnly = True
                End If
            Catch ex As Exception
            End Try
            Try
                If CellValue.Contains(" | TEM A PAGAR") Then
                    ValorAPagar += rcvalor_dup
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.Red
                    DgvListado.Rows(lin).DefaultCellStyle.ForeColor = Color.White
                    DgvListado.Rows(lin).ReadOnly = True
                End If
            Catch ex As Exception
            End Try
            Try
                If CellValue.Contains("RECEBIDO EM") Then
                    ' Received rows are negative, so they reduce ValorAReceber: 40 to receive and
                    ' -25 received leave 15.
                    ValorAReceber += rcvalor_dup
                    DgvListado.Rows(lin).DefaultCellStyle.BackColor = Color.Blue
                    DgvListado.Rows(lin).DefaultCellStyle.ForeColor = Color.White
                    DgvListado.Rows(lin).ReadOnly = True
                End If
            Catch ex As Exception
            End Try
        Next
        DgvListado.Refresh()

        ' Net balance: for F, total + amount to pay + amount to receive; for the others, total +
        ' amount to pay. With F, a total of 500, -60 to pay and 15 to receive give 455.
        ' GRAVAR_CAIXADIA stores this label as the closing balance.
        If TIPOCAIXA = "F" Then
            ValorLiquido = ValorTotal + ValorAPagar + ValorAReceber
        Else
            ValorLiquido = ValorTotal + ValorAPagar
        End If


        ' "N2" uses the current culture, and GRAVAR_CAIXADIA converts LblValCaixa.Text back to
        ' Decimal with that same culture.
        LblSomme.Text = Format(ValorTotal, "N2")
        LblValCaixa.Text = Format(ValorLiquido, "N2")
        LblValReceber.Text = Format(ValorAReceber, "N2")

    End Sub


    Private Sub BtnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExcel.Click
        ' While the report is shown, exporting would take the report's columns instead of the
        ' summary.
        If relCheq = True Then
            Exit Sub
        End If
        Try
            ' Reading Rows(0) throws when the grid has no rows at all, which ends the export; the
            ' If itself does nothing.
            If DgvListado.Rows(0).Cells(0).Value = Nothing Then
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' caixa_relatorio is 1 only for the length of the modal dialog.
        caixa_relatorio = 1
        Frm_Excel.Close()
        Frm_Excel.ShowDialog()
        Frm_Excel.Close()
        caixa_relatorio = 0
    End Sub

    Private Sub Btn_Fechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Fechar.Click
        Me.Close()
    End Sub

    Private Sub DgvListado_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvListado.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim Tb As TextBox = TryCast(e.Control, TextBox)
            ' The editing TextBox can be reused between cells, so the handler is removed before it
            ' is added to keep one subscription.
            RemoveHandler Tb.KeyPress, AddressOf Tb_KeyPress
            AddHandler Tb.KeyPress, AddressOf Tb_KeyPress
        End If


    End Sub
    Private Sub Tb_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' In the Valor column (index 1) every key but control keys and digits is refused. The two
        ' checks below then let comma and minus through in every column, so "-12,50" can be typed.
        If DgvListado.CurrentCell.ColumnIndex = 1 Then
            If Not Char.IsControl(e.KeyChar) _
                And Not Char.IsDigit(e.KeyChar) Then
                e.Handled = True
            End If
        Else
            e.Handled = False
        End If
        If e.KeyChar = "," Then
            e.Handled = False

        End If
        If e.KeyChar = "-" Then
            e.Handled = False

        End If

    End Sub

    ''' <summary>
    ''' Uses RowsEdit from CellBeginEdit rather than the event's row. Received rows (manual "3")
    ''' write their compensation data to movimento. Any other edited row becomes manual "1", so
    ''' GRAVAR_CAIXADIA stores it with rc_manual 1 and the rc_manual = 1 SELECT in CAIXA reads it
    ''' back on the next load.
    ''' </summary>
    Private Sub DgvListado_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvListado.CellEndEdit
        If DgvListado.Rows(RowsEdit).Cells("manual").Value = "3" Then
            SubUpdateCompensado()
        Else
            DgvListado.Rows(RowsEdit).Cells("manual").Value = "1"
            Dim ValorCollumn As Decimal = 0
            Try
                ValorCollumn = DgvListado.Rows(RowsEdit).Cells("Valor").Value

            Catch ex As Exception

            End Try
            Dim CellSelect As Integer = DgvListado.CurrentCell.ColumnIndex
            Dim RowSelect As Integer = DgvListado.CurrentCell.RowIndex

            ' The value is written back as N2 text. Format_coluna and GRAVAR_CAIXADIA convert it
            ' to Decimal again.
            DgvListado.Rows(RowsEdit).Cells("Valor").Value = Format(ValorCollumn, "N2")
            DgvListado.Rows(RowsEdit).Cells("manual").Value = "1"
            ' The whole grid is saved on each edit, before any empty-description row is removed
            ' below; GRAVAR_CAIXADIA skips such rows anyway.
            GRAVAR_CAIXADIA()
            DgvListado.MultiSelect = False

            ' After a description is typed, the cursor moves to the next column (Valor) and opens
            ' it for editing. A description left empty removes the row instead.
            If ColumEdit = 0 Then
                If Not Trim(DgvListado.Rows(RowsEdit).Cells("Descricão").Value) = Nothing Then
                    Try
                        DgvListado.CurrentCell = DgvListado(CellSelect + 1, RowSelect)
                        DgvListado.BeginEdit(True)
                    Catch ex As Exception

                    End Try
                Else

                    Try
                        DgvListado.Rows(RowsEdit).Cells("Valor").Value = "0.00"
                        Btn_atualizar.Focus()
                        DgvListado.Rows.RemoveAt(RowSelect)
                    Catch ex As Exception

                    End Try
                End If
            End If
            Format_coluna()
        End If
    End Sub

    ''' <summary>
    ''' Replaces every relatorio_caixa row of this cash and module with the grid rows, then inserts
    ''' the closing balance from LblValCaixa. It does nothing during a compensation click, while the
    ''' report is shown, after a failed load, or when no local connection can be made.
    ''' </summary>
    Private Sub GRAVAR_CAIXADIA()

        If UpdateCompensado Then
            Exit Sub
        End If
        ' Nor while it shows a drill-down report or failed to load: saving it would replace the
        ' session's rows with the report's or with none.
        If relCheq Or Erro Then
            Exit Sub
        End If
        ' One attempt is made to connect; if ConectarLocal is still False afterwards the save is
        ' skipped.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        If ConectarLocal = False Then
            Exit Sub
        End If
        strSQL = Nothing


        Dim COM_EXC_1_caixa_aberto As MySqlCommand = connection.CreateCommand()

        connection.Close()
        connection.Open()
        ' All rows of this cash and module are removed before the grid is re-inserted, so saving
        ' twice does not duplicate them. This delete runs in the transaction of the inserts below.
        transaction = connection.BeginTransaction()
        COM_EXC_1_caixa_aberto.Transaction = transaction
        COM_EXC_1_caixa_aberto.CommandText = "DELETE FROM relatorio_caixa WHERE rc_cx_id=" + CAIX_ID.ToString + " AND rc_ma_status=@modulo"
        ' The same command, with @modulo already bound, is reused below for the closing-balance
        ' insert.
        COM_EXC_1_caixa_aberto.Parameters.AddWithValue("@modulo", If(MODULO_CAIXA_DIA, ""))

        Try
            COM_EXC_1_caixa_aberto.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Clube Exemplo - GRAVAR CAIXA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The inserts commit together with the delete; any failure rolls all of them back, keeps
        ' the saved rows and closing balance, and ends the save.
        Dim Descrição As String = Nothing
        Dim Valor As Decimal = 0

        Try
            ' Count − 2 skips the last row, the new-row placeholder: five data rows plus the
            ' placeholder give Count 6, and i runs from 0 to 4.
            For i As Integer = 0 To DgvListado.Rows.Count() - 2
                Descrição = Nothing
                Valor = 0
                Dim id As String = Nothing
                Dim documento As String = Nothing
                Dim torneio As Integer = 0
                Dim cartao As Integer = 0
                Dim manual As Integer = 0
                Dim tp_pag As Integer = 0

                Descrição = DgvListado.Rows(i).Cells("Descricão").Value
                ' Rows with an empty description are not stored.
                If Not Trim(Descrição) = Nothing Then
                    Try
                        ' Cells that do not convert keep the 0 set above, so a bad value is stored
                        ' as 0 instead of stopping the save.
                        Valor = DgvListado.Rows(i).Cells("Valor").Value
                    Catch ex As Exception

                    End Try
                    id = DgvListado.Rows(i).Cells("ID").Value
                    documento = DgvListado.Rows(i).Cells("Documento").Value
                    Try
                        torneio = DgvListado.Rows(i).Cells("Torneio").Value
                    Catch ex As Exception

                    End Try
                    Try
                        cartao = DgvListado.Rows(i).Cells("Cartao").Value
                    Catch ex As Exception

                    End Try
                    Try
                        manual = DgvListado.Rows(i).Cells("manual").Value
                    Catch ex As Exception

                    End Try
                    Try
                        tp_pag = DgvListado.Rows(i).Cells("TipoPag").Value
                    Catch ex As Exception

                    End Try

                    ' Str formats with a period and a leading space for non-negative numbers
                    ' whatever the culture, so Str(1234.5) gives " 1234.5", which MySQL reads as a
                    ' number.
                    strSQL = "INSERT INTO relatorio_caixa ( rc_cx_id ,rc_ma_status ,rc_descricao ,rc_valor ,rc_cpf ,rc_tr_id ,rc_cartao ,rc_manual )" _
                    & "VALUES ( " + CAIX_ID.ToString + " ,@modulo ,@descricao ," + Str(Valor) + " ,@documento " _
                    & "," + torneio.ToString + " ," + cartao.ToString + " ," + manual.ToString + " )"
                    Dim INSERT_relatorio_caixa As New MySqlCommand(strSQL, connection, transaction)
                    INSERT_relatorio_caixa.Parameters.AddWithValue("@modulo", If(MODULO_CAIXA_DIA, ""))
                    INSERT_relatorio_caixa.Parameters.AddWithValue("@descricao", Descrição)
                    INSERT_relatorio_caixa.Parameters.AddWithValue("@documento", If(documento, ""))
                    INSERT_relatorio_caixa.ExecuteNonQuery()
                End If

            Next
            transaction.Commit()
        Catch e As Exception
            MessageBox.Show(e.Message, "Clube Exemplo - GRAVAR CAIXA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            transaction.Rollback()
            Exit Sub
        End Try
        connection.Close()


        ' For CodigoEmp 5347 the label is set to 0, so the closing balance stored below is 0.
        If CodigoEmp = 5347 Then
            Valor = 0
            LblValCaixa.Text = 0
        End If

        ' The DELETE above also removed this cash's previous closing row, since it has the same
        ' cx_id and module. This insert re-adds it after the commit, outside the transaction.
        Descrição = "SALDO DO CAIXA_" + CAIX_ID.ToString

        ' The label text converts with the current culture, the same culture Format used to write
        ' it.
        Valor = LblValCaixa.Text
        connection.Open()
        COM_EXC_1_caixa_aberto.CommandText = Nothing
        COM_EXC_1_caixa_aberto.CommandText = "INSERT INTO relatorio_caixa ( rc_cx_id ,rc_ma_status ,rc_descricao ,rc_valor ,rc_cpf ,rc_tr_id ,rc_cartao ,rc_manual)" _
        & " VALUES ( " + CAIX_ID.ToString + " ,@modulo ,@descricao ," + Str(Valor) + " ,' ' " _
        & ",0,0 " _
        & ",0" _
        & ")"
        COM_EXC_1_caixa_aberto.Parameters.AddWithValue("@descricao", Descrição)
        Try
            COM_EXC_1_caixa_aberto.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        connection.Close()
    End Sub

    Private Sub DgvListado_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvListado.CellBeginEdit

        ' Saved for CellEndEdit and SubUpdateCompensado, which read the row through RowsEdit.
        RowsEdit = DgvListado.CurrentCell.RowIndex
        ColumEdit = DgvListado.CurrentCell.ColumnIndex

        ' Editing Valor with no description warns and selects the description cell; the edit
        ' itself is not cancelled.
        If ColumEdit = 1 Then
            If Trim(DgvListado.Rows(RowsEdit).Cells("Descricão").Value) = Nothing Then
                MessageBox.Show("Favor digitar uma Descricão antes.", "Clube Exemplo - GRAVAR CAIXA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DgvListado.Rows(RowsEdit).Cells("Descricão").Selected = True
            End If
        End If

    End Sub

    Private Sub Btn_atualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_atualizar.Click
        ' Reloading also clears relCheq, which brings back the summary after the report.
        LER_CAIXA()


    End Sub

    ''' <summary>
    ''' Shows chips bought (sum of quantity for mo_codmat 4) and chips returned (sum of
    ''' mo_devolvidas for mo_codmat 0) of the F module in this cash, as "120 / 35". The label is
    ''' reset first, so a failure shows "0 / 0".
    ''' </summary>
    Private Sub VerificarTrancoesFichas(ByVal CXID As Integer)
        LblTranscaoFichas.Text = "0 / 0"
        Dim Qread As MySqlDataReader = Nothing
        Dim Comando = connection.CreateCommand()

        connection.Close()
        connection.Open()

        Dim TOTCOM As Integer = 0

        '===========================================================================================================================
        '*****************************TOTAIS DOS COMPRADOS DO RELATORIO*******************************************
        '===========================================================================================================================
        Comando.CommandText = Nothing
        Comando.CommandText = "Select SUM(mo_quantidade)  as TOTCOM from movimento where mo_cx_id=" + CXID.ToString + " AND mo_ma_status='F' AND mo_codmat=4 "
        Try
            Qread = Comando.ExecuteReader()

            If Qread.Read() Then
                If Not IsDBNull(Qread("TOTCOM")) Then
                    TOTCOM = Qread("TOTCOM")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The connection is closed between the two queries so the second reader can run on it.
        connection.Close()

        Dim TOTDEV As Integer = 0

        '===========================================================================================================================
        '*****************************TOTAIS DOS DEVOLVIDOS DO RELATORIO*******************************************
        '===========================================================================================================================
        Comando.CommandText = Nothing
        connection.Open()
        Comando.CommandText = "Select SUM(mo_devolvidas)  as TOTDEV from movimento where mo_cx_id=" + CXID.ToString + " AND mo_ma_status='F' AND mo_codmat=0"

        Try
            Qread = Comando.ExecuteReader()

            If Qread.Read() Then
                If Not IsDBNull(Qread("TOTDEV")) Then
                    TOTDEV = Qread("TOTDEV")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        connection.Close()

        LblTranscaoFichas.Text = TOTCOM.ToString + " / " + TOTDEV.ToString

    End Sub

    ''' <summary>
    ''' Delete removes the current row and saves the grid again. The first rows of each module (4
    ''' for F, 2 for T, 3 for M) are never removed: Delete there reloads the grid instead. Module C
    ''' has no such limit, and errors are ignored.
    ''' </summary>
    Private Sub DgvListado_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DgvListado.KeyDown
        If e.KeyValue = Keys.Delete Then
            Try
                e.Handled = True
                RowsEdit = DgvListado.CurrentCell.RowIndex

                If MODULO_CAIXA_DIA = "F" Then
                    If RowsEdit < 4 Then
                        LER_CAIXA()
                        Exit Sub
                    End If
                End If

                If MODULO_CAIXA_DIA = "T" Then
                    If RowsEdit < 2 Then
                        LER_CAIXA()
                        Exit Sub
                    End If
                End If

                If MODULO_CAIXA_DIA = "M" Then
                    If RowsEdit < 3 Then
                        LER_CAIXA()
                        Exit Sub
                    End If
                End If


                ' EndEdit after the removal closes any open edit before GRAVAR_CAIXADIA reads the
                ' remaining rows.
                DgvListado.Rows.RemoveAt(RowsEdit)
                DgvListado.EndEdit()

                GRAVAR_CAIXADIA()
                Format_coluna()
            Catch ex As Exception

            End Try
        Else
            Exit Sub
        End If
    End Sub

    Private Sub DgvListado_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvListado.CellContentClick

        Try

            ' Set before EndEdit so the CellEndEdit that EndEdit can raise does not resave the
            ' whole grid.
            UpdateCompensado = True

            ' Committing the edit makes the checkbox cell hold its new state before it is read.
            DgvListado.EndEdit()

            Dim cb As Boolean = DgvListado.CurrentRow.Cells("Compensado").Value
            If cb Then
                mo_compensado = 1
            Else
                mo_compensado = 0
            End If

            ColumEdit = DgvListado.CurrentCell.ColumnIndex

            ' Column 9 is Compensado. A row without a description is unticked and the grid
            ' reloaded; a row with a date goes to SubUpdateCompensado.
            If ColumEdit = 9 Then
                If Not Trim(DgvListado.CurrentRow.Cells(0).Value) = Nothing Then

                    Try
                        If Not Trim(DgvListado.CurrentRow.Cells("Data").Value) = Nothing Then
                            DgvListado.CurrentRow.Cells("Compensado").ReadOnly = False
                            numero = DgvListado.CurrentRow.Cells("Cartao").Value
                            mo_documento = DgvListado.CurrentRow.Cells("Documento").Value
                            Tp = DgvListado.CurrentRow.Cells("TipoPag").Value
                            SubUpdateCompensado()
                        End If
                        DgvListado.Refresh()
                    Catch ex As Exception

                    End Try

                Else
                    DgvListado.CurrentRow.Cells("Compensado").Value = False
                    LER_CAIXA()
                End If
            End If
            UpdateCompensado = False
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Writes the compensation flag, document and date of row RowsEdit into the matching movimento
    ''' row, found by card, cash, module F, mo_id and payment type. Rows without a description are
    ''' skipped.
    ''' </summary>
    Private Sub SubUpdateCompensado()


        Dim cb As Boolean = DgvListado.Rows(RowsEdit).Cells("Compensado").Value
        If cb Then
            mo_compensado = 1
        Else
            mo_compensado = 0
        End If


        If Not Trim(DgvListado.Rows(RowsEdit).Cells(0).Value) = Nothing Then

            Try
                ' An empty date is stored as "0000/00/00".
                If Trim(DgvListado.Rows(RowsEdit).Cells("Data").Value) = Nothing Then
                    mo_data_compensado = "00/00/0000"
                Else
                    mo_data_compensado = DgvListado.Rows(RowsEdit).Cells("Data").Value
                End If

                If mo_data_compensado = "00/00/0000" Then
                    mo_data_compensado = "0000/00/00"
                Else
                    Dim verificandoDt As DateTime
                    ' The text must match dd/MM/yyyy exactly and is then stored as yyyy/MM/dd.
                    ' When parsing fails, verificandoDt keeps its default, which equals Nothing,
                    ' so the user is asked for the date again and nothing is written.
                    DateTime.TryParseExact(mo_data_compensado, "dd/MM/yyyy", Nothing, DateTimeStyles.None, verificandoDt)
                    If verificandoDt = Nothing Then
                        MessageBox.Show("Digite a Data Corretamente! Exemplo: " + Now.ToString("dd/MM/yyyy"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DgvListado.Rows(RowsEdit).Cells("Data").Value = Nothing
                        Exit Sub
                    End If
                    mo_data_compensado = verificandoDt.ToString("yyyy/MM/dd")
                End If

                ' The key fields are read again from row RowsEdit, even when CellContentClick
                ' already set some of them from the current row.
                w_id = DgvListado.Rows(RowsEdit).Cells("ID").Value
                numero = DgvListado.Rows(RowsEdit).Cells("Cartao").Value
                mo_documento = DgvListado.Rows(RowsEdit).Cells("Documento").Value
                Tp = DgvListado.Rows(RowsEdit).Cells("TipoPag").Value
            Catch ex As Exception
            End Try
        Else
            Exit Sub
        End If

        Dim Comando = connection.CreateCommand()
        Dim Qread As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        Comando.CommandText = Nothing
        Comando.CommandText = "UPDATE movimento SET mo_compensado=" + mo_compensado.ToString + " ,mo_documento=@mo_documento" + _
                              " ,mo_data_compensado=@mo_data_compensado WHERE mo_cartao=" + numero.ToString + " AND mo_cx_id= " + CAIX_ID.ToString + " AND mo_ma_status='F' AND mo_id= " + w_id.ToString + " AND mo_tipo_pag=" + Tp.ToString + ""
        Comando.Parameters.AddWithValue("@mo_documento", If(mo_documento, ""))
        Comando.Parameters.AddWithValue("@mo_data_compensado", If(mo_data_compensado, ""))
        Try
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        connection.Close()
    End Sub

    Private Sub DgvListado_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvListado.CellDoubleClick
        Dim Celll As String = Nothing
        Try
            ' The description is kept separately because the drill-down looks it up as a
            ' payment-type name.
            If Not IsDBNull(DgvListado.CurrentRow.Cells("Descricão").Value) Then
                Celll = DgvListado.CurrentRow.Cells("Descricão").Value
            End If
        Catch ex As Exception

        End Try
        Try

            ' Only rows that are not per-movement received rows, with a payment type above 0 and
            ' Compensado 0 (held in the local ID), open the report. The payment-type sum rows
            ' match that.
            If Not Celll.Contains(" | RECEBIDO EM") Then
                Dim ID As Integer = 0
                Try
                    If Not IsDBNull(DgvListado.CurrentRow.Cells("Compensado").Value) Then
                        ID = DgvListado.CurrentRow.Cells("Compensado").Value
                    End If
                Catch ex As Exception

                End Try
                Try
                    If DgvListado.CurrentRow.Cells("TipoPag").Value > 0 And ID = 0 Then
                        RelatoriosCartoaJogadores(DgvListado.CurrentRow.Cells("Descricão").Value)

                    End If
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Replaces the summary with a report of the movements paid with the payment type whose
    ''' description is tp_descricao. The grid is rebuilt with seven generated columns, of which
    ''' MÓDULO, Val.Financeiro and Total are hidden.
    ''' </summary>
    Private Sub RelatoriosCartoaJogadores(ByVal tp_descricao As String)

        DgvListado.DataSource = Nothing
        DgvListado.Enabled = True
        DgvListado.ReadOnly = True
        Try
            DgvListado.Rows.Clear()
        Catch ex As Exception

        End Try
        Try
            DgvListado.Columns.Clear()
        Catch ex As Exception

        End Try
        DgvListado.AllowUserToAddRows = False
        DgvListado.ColumnCount = 7
        DgvListado.Enabled = True
        DgvListado.ReadOnly = True

        DgvListado.Columns(0).Name = "NOME (CPF)"
        DgvListado.Columns(0).Width = 250
        DgvListado.Columns(0).ReadOnly = True
        DgvListado.Columns(1).Name = "MÓDULO"
        DgvListado.Columns(1).Width = 250
        DgvListado.Columns(1).ReadOnly = True
        DgvListado.Columns(1).Visible = False
        DgvListado.Columns(2).Name = "DATA"
        DgvListado.Columns(2).Width = 250
        DgvListado.Columns(2).ReadOnly = True
        DgvListado.Columns(3).Name = "Tipo pagamento"
        DgvListado.Columns(3).Width = 250
        DgvListado.Columns(3).ReadOnly = True
        DgvListado.Columns(4).Name = "VALOR"
        DgvListado.Columns(4).Width = 250
        DgvListado.Columns(4).ReadOnly = True
        DgvListado.Columns(4).DefaultCellStyle.Format = "N2"
        DgvListado.Columns(5).Name = "Val.Financeiro"
        DgvListado.Columns(5).Width = 250
        DgvListado.Columns(5).ReadOnly = True
        DgvListado.Columns(5).DefaultCellStyle.Format = "N2"
        DgvListado.Columns(5).Visible = False
        DgvListado.Columns(6).Name = "Total"
        DgvListado.Columns(6).Width = 250
        DgvListado.Columns(6).ReadOnly = True
        DgvListado.Columns(6).DefaultCellStyle.Format = "N2"
        DgvListado.Columns(6).Visible = False

        Dim Comando5 = connection5.CreateCommand()
        Dim Qread5 As MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()
        Comando5.CommandText = "SELECT * FROM tipospagamentos WHERE tp_descricao =@tp_descricao "
        Comando5.Parameters.AddWithValue("@tp_descricao", If(tp_descricao, ""))
        Try
            Qread5 = Comando5.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection5.Close()
            Exit Sub
        End Try

        ' If several types share the description, the last tp_id read wins; "0" means none matched
        ' and no report is run.
        mo_tipo_pag = "0"
        While Qread5.Read
            If Not IsDBNull(Qread5("tp_id")) Then
                mo_tipo_pag = CInt(Qread5("tp_id"))
            End If

        End While
        connection5.Close()

        If CInt(mo_tipo_pag) > 0 Then
            ' Blocks Excel export and saving until LER_CAIXA runs again.
            relCheq = True
            RelTipoPagamento(MODULO_CAIXA_DIA, CAIX_ID)
        End If
    End Sub

    ''' <summary>
    ''' Lists this user's paid movements of the module and cash for the chosen payment type, one row
    ''' per client, module, cash and movement id, ordered by client name and date. Sub_total is paid
    ''' plus the card charge: 100 paid and 3.50 charged give 103.50.
    ''' </summary>
    Private Sub RelTipoPagamento(ByVal mo_ma_status As String, ByVal mo_cx_id As Integer)

        Dim Comando1 = connection1.CreateCommand()
        Dim Qread1 As MySqlDataReader = Nothing
        Dim SqlFiltro As String = Nothing

        connection1.Close()
        connection1.Open()
        Comando1.CommandText = "SELECT CONCAT(cl_nome,' (',cl_cpf,')') as 'Nome', mo_ma_status as Tipo, mo_data as Data, mo_tipo_pagamento, cast(sum(mo_pago) as decimal(10,2)) as Pago, mo_valor_cartao_cobrado, mo_cartao as Cartao, cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, cast(sum(mo_vale) As Decimal(10, 2)) As Vale, mo_status as A_F FROM(movimento, cliente) where " & SqlFiltro & "  mo_cpf = cl_cpf and mo_ma_status in (@mo_ma_status) and mo_tipo_pag in (" & mo_tipo_pag & ") " & _
            " and mo_cx_id = " & mo_cx_id.ToString & " AND mo_usuario=@usuario AND mo_pago>0 " & _
            " group by mo_cpf,mo_ma_status,mo_cx_id,mo_id order by cl_nome,Data,mo_ma_status,mo_id"
        Comando1.Parameters.AddWithValue("@mo_ma_status", If(mo_ma_status, ""))
        Comando1.Parameters.AddWithValue("@usuario", If(MetodoConexao.USUARIO, ""))

        Dim i As Integer = 0
        Try
            Qread1 = Comando1.ExecuteReader

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        ' i never changes, so the loop ends only through Exit While, when Read returns False or fails.
        While Not i > 0
            Try
                If Qread1.Read Then
                    Dim Nome As String = Nothing
                    Dim Tipo As String = Nothing

                    Dim Data As String = Nothing

                    Dim Mo_Tipo_Pagamento As String = Nothing

                    Dim Recebido As Decimal = 0

                    Dim Pago_RC As String = Nothing

                    Nome = Qread1("Nome")
                    Tipo = Qread1("Tipo")
                    Data = CDate(Qread1("Data"))
                    Mo_Tipo_Pagamento = Qread1("mo_tipo_pagamento")
                    Recebido = Qread1("Pago")
                    Pago_RC = Qread1("mo_valor_cartao_cobrado")

                    ' Module codes are shown as words; other codes are shown unchanged.
                    If Tipo = "T" Then
                        Tipo = "Torneio"
                    ElseIf Tipo = "F" Then
                        Tipo = "Fichas"
                    ElseIf Tipo = "M" Then
                        Tipo = "Bar"
                    End If

                    Dim Sub_total As Decimal = Recebido + Pago_RC

                    With DgvListado.Rows
                        .Add(Nome, Tipo, Data, Mo_Tipo_Pagamento, Recebido, Pago_RC, Sub_total)
                        .ToString()
                    End With
                Else
                    Exit While
                End If

            Catch ex As MySqlException
                ' Only MySqlException is caught here; any other exception leaves the method with
                ' connection1 still open.
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit While
            Finally

            End Try
        End While

        connection1.Close()
        ' The placeholder stays off, so the report has no empty row for typing.
        DgvListado.AllowUserToAddRows = False
    End Sub

End Class
