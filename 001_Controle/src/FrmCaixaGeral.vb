' Shows the closing report of one cash session in a single grid. MySQL UNION queries over
' movements, associate and social-action reports and manual cash entries give one row per payment
' type, debtor, creditor, receipt, returned-chip line or manual entry. The rows come either for
' all modules at once or as one block each for bar (M), tournament (T) and cash game (F).
' LER_CAIXA drives each rebuild: MontarDGV resets the twelve designer columns, CAIXA adds rows in
' that same column order, and Format_coluna colours the rows and derives the label totals from the
' Valor and manual cells. Double-clicking a payment-type row swaps the grid for a per-client
' detail and sets relCheq, which blocks export until the next rebuild. Ticking Compensado on a
' cash-game receipt writes the flag, document and date back to movimento.
Imports MySql.Data.MySqlClient.MySqlConnection
Imports MySql.Data.MySqlClient
Imports System.Data
Imports MySql.Data

Public Class FrmCaixaGeral
    ''' <summary>
    ''' Cash session id taken from the main menu on load; every report query and the compensation
    ''' UPDATE filter by it.
    ''' </summary>
    Dim CAIX_ID As Integer = 0
    ''' <summary>
    ''' One less than CAIX_ID (e.g. session 42 gives 41); it is handed to CAIXA, which only builds a
    ''' label string from it.
    ''' </summary>
    Dim CAIX_ID_ANT As Integer = 0
    Dim Comando As MySqlCommand = Nothing
    Dim Adaptor As MySqlDataAdapter = Nothing
    Dim Ds = New DataSet
    ''' <summary>
    ''' Set by MontarDGV when the designer columns cannot be added; CAIXA then returns without
    ''' querying, so no rows are added against a broken column set.
    ''' </summary>
    Dim Erro As Boolean = False
    Dim CellValue As String = Nothing
    ''' <summary>
    ''' ValorTotal, ValorLiquido, ValorAReceber and ValorAPagar are reset and recomputed by
    ''' Format_coluna on every pass over the grid, so they always reflect the rows currently loaded.
    ''' </summary>
    Dim ValorTotal As Decimal
    Dim ValorLiquido As Decimal
    Dim ValorAReceber As Decimal
    Dim ValorAPagar As Decimal
    ''' <summary>
    ''' Valor cell of the row Format_coluna is working on, forced to 0 when the cell cannot be
    ''' converted to Decimal.
    ''' </summary>
    Dim rcvalor_dup As Decimal
    ''' <summary>
    ''' Public flag that BtnExcel sets to 1 only while the export dialog is open and puts back to 0
    ''' when it closes.
    ''' </summary>
    Public caixa_relatorio As Integer = 0
    ''' <summary>
    ''' Hides the fichas panel, takes the session id from the main menu, fills the grid and shows
    ''' the id in the text box.
    ''' </summary>
    Private Sub FrmCaixaGeral_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PanelFichas.Visible = False
        CAIX_ID = FrmMenuPrincipal.caixa_id
        CAIX_ID_ANT = CAIX_ID - 1
        LER_CAIXA()
        TXT_IDCAIXA.Text = CAIX_ID
    End Sub
    ''' <summary>
    ''' Full rebuild of the report, used on load, on refresh, when the per-module box changes and
    ''' after an empty-description click on Compensado. Order matters: columns first, then rows,
    ''' then colouring and totals, then header sort mode.
    ''' </summary>
    Private Sub LER_CAIXA()
        ' Cleared because the grid is about to show the summary again rather than the payment-type
        ' detail, which re-enables export.
        relCheq = False
        MontarDGV()
        ' Unticked: one combined query over all three modules. The module argument is not used by
        ' that branch of CAIXA, which lists the statuses itself.
        If ChkPorModulo.Checked = False Then
            CAIXA(CAIX_ID, "'M','T','F'", CAIX_ID_ANT)
        Else
            ' Ticked: three queries appended one after another, so the grid shows the bar block,
            ' then tournament, then cash game.
            CAIXA(CAIX_ID, "M", CAIX_ID_ANT)
            DgvListado.AllowUserToAddRows = True
            CAIXA(CAIX_ID, "T", CAIX_ID_ANT)
            DgvListado.AllowUserToAddRows = True
            CAIXA(CAIX_ID, "F", CAIX_ID_ANT)
        End If
        ' Switched off after the last block so no blank new-row line is left at the bottom, where
        ' Format_coluna would read it as a row.
        DgvListado.AllowUserToAddRows = False
        DgvListado.Enabled = True
        ' Needs all rows in place, since it reads the Valor, TipoPag and manual cells to colour
        ' rows and sum the totals.
        Format_coluna()
        ColunEncabeCogelado()
    End Sub
    ''' <summary>
    ''' Returns the grid to an unbound, empty state and re-adds the twelve designer columns with
    ''' their headers, names and widths. It also leaves the grid disabled until LER_CAIXA has filled
    ''' it.
    ''' </summary>
    Private Sub MontarDGV()
        Erro = False
        ' Each reset step has its own Try so a failure in one (for instance clearing rows of a
        ' bound grid) does not stop the others.
        Try
            DgvListado.DataSource = Nothing
        Catch ex As Exception
        End Try
        Try
            Me.DgvListado.Rows.Clear()
        Catch ex As Exception
        End Try
        Try
            Me.DgvListado.Columns.Clear()
        Catch ex As Exception
        End Try
        Me.DgvListado.AllowDrop = True
        Me.DgvListado.AllowUserToOrderColumns = True
        Me.DgvListado.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvListado.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvListado.BackgroundColor = System.Drawing.Color.White
        Me.DgvListado.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Try
            ' Column order is relied on elsewhere: Descrição 0, Valor 1, ..., Compensado 9.
            ' Format_coluna reads Cells(0) and Cells(1), the key filter allows only numbers in
            ' column 1, and the checkbox handler looks for column 9. CAIXA's Rows.Add passes its
            ' twelve values in this same order.
            DgvListado.Columns.AddRange(Descrição, Valor, ID, Documento, Torneio, Cartao, manual, TipoPag, Data, Compensado, ClmTxtUsuario, ClmTxtMudolo)
        Catch ex As Exception
            ' Flag read by CAIXA so no rows are queried or added when the columns are missing.
            Erro = True
            Exit Sub
        End Try
        Me.DgvListado.Dock = System.Windows.Forms.DockStyle.Fill
        ' Disabled while loading; LER_CAIXA enables it again after all rows are in.
        Me.DgvListado.Enabled = False
        Me.DgvListado.GridColor = System.Drawing.Color.Black
        Me.DgvListado.Location = New System.Drawing.Point(0, 0)
        Me.DgvListado.MultiSelect = False
        Me.DgvListado.Name = "DgvListado"
        Me.DgvListado.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvListado.RowHeadersVisible = False
        Me.DgvListado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvListado.Size = New System.Drawing.Size(450, 281)
        Me.DgvListado.TabIndex = 10048

        Me.Descrição.HeaderText = "Descricão"
        Me.Descrição.Name = "Descricão"
        Me.Descrição.Width = 106
        '
        'Valor
        '
        Me.Valor.HeaderText = "Valor"
        Me.Valor.Name = "Valor"
        Me.Valor.Width = 76
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Width = 52
        '
        'Documento
        '
        Me.Documento.HeaderText = "Documento"
        Me.Documento.Name = "Documento"
        Me.Documento.Width = 67
        '
        'Torneio
        '
        Me.Torneio.HeaderText = "Torneio"
        Me.Torneio.Name = "Torneio"
        Me.Torneio.Width = 95
        '
        'Cartao
        '
        Me.Cartao.HeaderText = "Cartao"
        Me.Cartao.Name = "Cartao"
        Me.Cartao.Width = 88
        '
        'manual
        '
        Me.manual.HeaderText = "manual"
        Me.manual.Name = "manual"
        Me.manual.Width = 97
        '
        'TipoPag
        '
        Me.TipoPag.HeaderText = "TipoPag"
        Me.TipoPag.Name = "TipoPag"
        '
        'Data
        '
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.Width = 73
        '
        'Compensado
        '
        Me.Compensado.HeaderText = "Compensado"
        Me.Compensado.Name = "Compensado"
        Me.Compensado.Width = 123
        '
        'ClmTxtUsuario
        '
        Me.ClmTxtUsuario.HeaderText = "Usuário"
        Me.ClmTxtUsuario.Name = "ClmTxtUsuario"
        Me.ClmTxtUsuario.ReadOnly = True
        Me.ClmTxtUsuario.Width = 96
        '
        'ClmTxtMudolo
        '
        Me.ClmTxtMudolo.HeaderText = "Modulo"
        Me.ClmTxtMudolo.Name = "ClmTxtMudolo"
        Me.ClmTxtMudolo.ReadOnly = True
        Me.ClmTxtMudolo.Width = 95
    End Sub
    ''' <summary>
    ''' Builds one UNION query for a session and a module choice, then adds each non-blank result
    ''' row to the grid. Each query part puts a numeric code in the manual column that Format_coluna
    ''' uses to colour and total the row: '0' for computed lines, '2' for returned chips, '3' for
    ''' received payments, '4' for amounts to receive. Rows from relatorio_caixa carry their own
    ''' rc_manual, which the filter keeps at 1.
    ''' </summary>
    Private Sub CAIXA(ByVal CXID As Integer, ByVal CXMOD As String, ByVal CXIDANT As Integer)
        ' Columns were not created, so nothing can be added.
        If Erro = True Then
            Exit Sub
        End If
        Dim CmdTxt As String = Nothing
        ' Closed and reopened so the connection starts fresh whether or not an earlier call left
        ' it open.
        connection3.Close()
        connection3.Open()
        Dim UPDADO_CAIX As String = "SALDO DO CAIXA_" & CXIDANT
        ' SQL multiplier taken per payment type: tp_diminiur_no_cx when it is non-zero, else 1. A
        ' value of -1 turns a sum of 300 into -300; a value of 0 leaves it at 300.
        Dim DIMINUIR_FICHAS As String = "if(tp_diminiur_no_cx=0,1,tp_diminiur_no_cx)"
        Dim FICHAS_IGNORAR_BAR As String = ""
        If MetodoTravaSiste.CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpZenraRel Or MetodoTravaSiste.CodigoEmp > 0 Or MetodoTravaSiste.CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpPelvatra Then
            FICHAS_IGNORAR_BAR = Nothing
        End If
        ' Combined view: document, date, compensation and module columns are hidden because the
        ' rows mix all three modules.
        If ChkPorModulo.Checked = False Then
            DgvListado.Columns("Documento").Visible = False
            DgvListado.Columns("Data").Visible = False
            DgvListado.Columns("Compensado").Visible = False
            DgvListado.Columns("ClmTxtMudolo").Visible = False

            Dim ABT_VAL_PAGAR As String = Nothing
            Dim ABT_REL_PAGAR As String = Nothing
            ' When the company code check passes, debtors are listed one row per client; otherwise
            ' all debtors collapse into one 'Total dos devedores' row.
            If MetodoTravaSiste.CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpZenraRel Or MetodoTravaSiste.CodigoEmp > 0 Then
                ' Per-client amount owed across M, T and F for open movements (mo_status 'A'):
                ' items bought minus devolvidas, net of recebido and gratuito, plus pago. Two
                ' units at 100 with 150 paid and the other fields 0 give 200 - 150 = 50.
                ABT_VAL_PAGAR = " SELECT
                                    IF((cl_apelido <> ''),CONCAT (cl_apelido,'-',cl_nome,' | TEM A PAGAR : ') ,
                                    CONCAT (cl_nome,' | TEM A PAGAR : ')) AS 'Descricão',
                                    SUM(mo_quantidade * mo_valor)-SUM(mo_devolvidas-mo_recebido-mo_valor_gratuito+mo_pago) AS VALOR,
                                    ' ' AS ID, cl_cpf AS DOCUMENTO, ' ' AS TORNEIO,' ' AS CARTAO,'0' AS MANUAL,'0' AS TIPOPAG,
                                    ' ' AS DATA, 0 AS COMPENSADO,mo_usuario AS USUARIO, 'CASH GAME'  AS MODULO
                                    FROM  movimento
                                    LEFT JOIN cliente ON cl_cpf = mo_cpf
                                    WHERE mo_cx_id =" & CXID & "
                                    AND mo_ma_status IN('M','T','F')
                                    AND mo_status='A'
                                    GROUP BY mo_cpf "
            Else
                ' Same arithmetic as the per-client version but without a GROUP BY, so it returns
                ' one row for the whole session.
                ABT_VAL_PAGAR = " SELECT 'Total dos devedores' as 'Descricão',
                 SUM(mo_quantidade * mo_valor)-SUM(mo_devolvidas-mo_recebido-mo_valor_gratuito+mo_pago) AS VALOR,' ' AS ID, ' ' AS DOCUMENTO, ' ' AS TORNEIO,' ' AS CARTAO,'0' AS MANUAL,'0' AS TIPOPAG,' ' AS DATA, 0 AS COMPENSADO,mo_usuario AS USUARIO, 'CASH GAME'  AS MODULO
                 FROM  movimento where mo_cx_id =" & CXID & "  and mo_ma_status IN('M','T','F') and mo_status='A' "
            End If
            ' Combined query, in order: payments per payment type, associate and social-action
            ' amounts per type, bar chips paid with payment type 4, product cost as a negative
            ' amount, the debtor lines, clients with money to receive, individual cash-game
            ' receipts shown negative, and manual cash entries. Only the first SELECT's aliases
            ' name the result columns; they are upper case here and the reader below finds them by
            ' name without regard to case.
            CmdTxt = "SELECT tp_descricao as 'Descricão',
                 IF(sum(mo_pago" & FICHAS_IGNORAR_BAR & ") IS NULL,0,(sum(mo_pago" & FICHAS_IGNORAR_BAR & ")* " & DIMINUIR_FICHAS & ")) AS VALOR,' ' AS ID, ' ' AS DOCUMENTO, ' ' AS TORNEIO,' ' AS CARTAO,'0' AS MANUAL,tp_id AS TIPOPAG,' ' AS DATA, 0 AS COMPENSADO,mo_usuario  AS USUARIO, 'CASH GAME' AS MODULO
                 FROM tipospagamentos  LEFT JOIN movimento ON  mo_tipo_pag=tp_id  where mo_ma_status IN('M','T','F') and mo_cx_id = " & CXID & " GROUP BY tp_id,mo_tipo_pag
                 UNION
                 SELECT IF(CONCAT('ASSOCIADOS-', tp_descricao) IS NULL,'ASSOCIADOS',CONCAT('ASSOCIADOS-', tp_descricao)) as 'Descricão',
                 IF(sum(ra_valor_assoc) IS NULL,0,(sum(ra_valor_assoc)*" & DIMINUIR_FICHAS & ")) AS VALOR,' ' AS ID, ' ' AS DOCUMENTO, ' ' AS TORNEIO,' ' AS CARTAO,'0' AS MANUAL,tp_id AS TIPOPAG,' ' AS DATA, 0 AS COMPENSADO,ra_usuario AS USUARIO,'TORNEIO' AS MODULO
                 FROM relatorio_associados LEFT JOIN tipospagamentos ON  tp_id=ra_tipopag WHERE  ra_cx_id = " & CXID & " and ra_fechamento=1 GROUP BY ra_tipopag
                 UNION
                 SELECT IF(CONCAT('ACAO SOCIAL-', tp_descricao) IS NULL,'ACAO SOCIAL',CONCAT('ACAO SOCIAL-', tp_descricao)) as 'Descricão',
                 IF(sum(rac_valor) IS NULL,0,(sum(rac_valor)* " & DIMINUIR_FICHAS & ")) AS VALOR,' ' AS ID, ' ' AS DOCUMENTO, ' ' AS TORNEIO,' 'AS CARTAO,'0' AS MANUAL,tp_id AS TIPOPAG,' ' AS DATA, 0 AS COMPENSADO,ra_usuario AS USUARIO,'TORNEIO' AS MODULO
                 FROM relatorio_acaosocial LEFT JOIN tipospagamentos ON  tp_id=ra_tipopag WHERE  rac_cx_id = " & CXID & " and rac_fechamento=1 GROUP BY ra_tipopag
                 UNION
                 SELECT 'Fichas do Bar' as 'Descricão',
                 IF(sum(mo_pago) IS NULL,0,(sum(mo_pago)* " & DIMINUIR_FICHAS & ")) AS VALOR,' ' AS ID, ' ' AS DOCUMENTO, ' ' AS TORNEIO,' ' AS CARTAO,'0' AS MANUAL,tp_id AS TIPOPAG ,' ' AS DATA, 0 AS COMPENSADO, mo_usuario AS USUARIO, 'CASH GAME' AS MODULO
                 FROM tipospagamentos  LEFT JOIN movimento ON  mo_tipo_pag=tp_id  where mo_ma_status = 'M' and tp_id = 4 and mo_cx_id = " & CXID & "
                 UNION
                 SELECT 'Custo de Produtos' as 'Descricão',
                 IF((sum(mo_quantidade*mo_compra)*-1) IS NULL,0,(sum(mo_quantidade*mo_compra)*-1)) AS VALOR,' ' AS ID, ' ' AS DOCUMENTO, ' ' AS TORNEIO,' ' AS CARTAO,'0' AS MANUAL,0 AS TIPOPAG,' ' AS DATA,0 AS COMPENSADO, mo_usuario AS USUARIO, 'BAR'  AS MODULO
                 FROM movimento where mo_ma_status IN('M') and mo_cx_id = " & CXID & "
                 UNION
                " & ABT_VAL_PAGAR & "
                 UNION SELECT IF((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' | TEM A RECEBER') ,CONCAT (cl_nome,' | TEM A RECEBER ')) AS 'Descricão',
CAST((sum(mo_pago + mo_devolvidas - mo_quantidade) - sum(mo_recebido)) As Decimal(10, 0)) As Valor,
' ' AS ID,
mo_cpf AS Documento,
' ' AS Torneio,
'' AS Cartao,
'4' AS manual,
'0' as TipoPag,
' ' As Data,
0 AS Compensado,mo_usuario AS USUARIO, 'CASH GAME'  AS MODULO
FROM(movimento, material, cliente)
WHERE mo_cx_id = " & CXID & "
And mo_codmat = ma_codmat
And ma_status = 'F'
And mo_ma_status = 'F'
And mo_cpf = cl_cpf
And (SELECT CAST((SUM(mo_pago+mo_devolvidas-mo_quantidade)-SUM(mo_recebido)) AS DECIMAL(10,0)) FROM movimento WHERE  mo_ma_status = 'F' AND mo_cpf = cl_cpf)>0  
GROUP BY mo_cartao,mo_status 
                UNION
                 SELECT IF((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' | RECEBIDO EM ', tp_descricao,' : ') ,concat (cl_nome,' | RECEBIDO EM ', tp_descricao,' : ')) as 'Descricão'
                 ,-mo_recebido AS VALOR,' ' AS ID, mo_documento AS DOCUMENTO, ' ' AS TORNEIO,mo_cartao AS CARTAO,'3' AS MANUAL,mo_tipo_pag AS TIPOPAG,mo_data_compensado AS DATA, mo_compensado AS COMPENSADO,mo_usuario AS USUARIO, 'CASH GAME'  AS MODULO
                 FROM movimento
                 LEFT JOIN cliente ON cl_cpf = mo_cpf 
                 LEFT JOIN tipospagamentos ON tp_id=mo_tipo_pag
                 WHERE mo_cx_id=" & CXID & "
                 AND mo_ma_status='F'
                 AND mo_recebido>0 
                 UNION
                 SELECT rc_descricao as 'Descricão'
                 , IF(rc_valor IS NULL,0,rc_valor) AS VALOR,rc_id AS ID,rc_cpf AS DOCUMENTO, rc_tr_id AS TORNEIO,rc_cartao AS CARTAO,rc_manual AS MANUAL,'0' AS TIPOPAG,' ' AS DATA, 0 AS COMPENSADO,rc_usuario AS USUARIO, 'CASH GAME'  AS MODULO
                 FROM relatorio_caixa
                 WHERE rc_cx_id =" & CXID & "
                 AND rc_ma_status IN('M','T','F')
                 AND rc_manual=1; "
        Else
            ' Per-module view: the module column is shown so each block can be told apart and so a
            ' double-click can map it back to a status letter.
            DgvListado.Columns("ClmTxtMudolo").Visible = True
            ' Tournament block; its SELECTs return no Data or Compensado column, which the reader
            ' loop below allows for.
            If CXMOD = "T" Then
                DgvListado.Columns("Documento").Visible = False
                DgvListado.Columns("Data").Visible = False
                DgvListado.Columns("Compensado").Visible = False

                Dim ABT_VAL_PAGAR As String = Nothing
                Dim ABT_REL_PAGAR As String = Nothing
                If MetodoTravaSiste.CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpZenraRel Or MetodoTravaSiste.CodigoEmp > 0 Then
                    ' Per-client tournament debt with the sign flipped: items 200, paid 150 and no
                    ' free value give (200 - 150) * -1 = -50. A NULL result is shown as 0.
                    ABT_VAL_PAGAR = " SELECT
                                    IF((cl_apelido <> ''),CONCAT (cl_apelido,'-',cl_nome,' | TEM A PAGAR : ') ,
                                    CONCAT (cl_nome,' | TEM A PAGAR : ')) AS 'Descricão',
                                    IF(CAST(SUM(mo_quantidade * mo_valor)-SUM(mo_pago)-mo_valor_gratuito As Decimal(10,2)) IS NULL,0,CAST((SUM(mo_quantidade * mo_valor)-SUM(mo_pago)-mo_valor_gratuito)* -1 AS Decimal(10,2))) AS Valor,
                                    ' ' AS ID, 
                                    cl_cpf AS Documento, 
                                    ' ' AS Torneio,
                                    ' ' AS Cartao,
                                    '0' as manual,
                                    '0' AS TipoPag,
                                    mo_usuario  as USUARIO, 
                                   'TORNEIO' as MODULO
                                    FROM  movimento
                                    LEFT JOIN cliente ON cl_cpf = mo_cpf
                                    where mo_cx_id =" & CXID & "
                                    AND mo_ma_status = 'T'
                                    AND mo_status='A'
                                    GROUP BY mo_cpf "
                Else
                    ABT_VAL_PAGAR = "SELECT 'Total dos devedores' as Descricão, 
                              IF(cast(sum(mo_quantidade * mo_valor)-sum(mo_pago)-mo_valor_gratuito As Decimal(10,2)) IS NULL,0,cast((sum(mo_quantidade * mo_valor)-sum(mo_pago)-mo_valor_gratuito)* -1 As Decimal(10,2))) AS Valor,
                              ' ' AS ID, 
                              ' ' AS Documento, 
                              ' ' AS Torneio,
                              ' ' AS Cartao,
                              '0' as manual,
                              '0' as TipoPag, 
                              mo_usuario as USUARIO,
                              'TORNEIO' as MODULO  FROM  movimento where mo_cx_id =" & CXID & "  and mo_ma_status = '" & CXMOD & "' and mo_status='A' "
                End If
                ' Tournament query: payments per type, the debtor lines, associate and
                ' social-action amounts, then manual relatorio_caixa entries for status T.
                CmdTxt = "SELECT tp_descricao as Descricão, IF(sum(mo_pago" & FICHAS_IGNORAR_BAR & ") IS NULL,0,(sum(mo_pago" & FICHAS_IGNORAR_BAR & ")* " & DIMINUIR_FICHAS & ")) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag, mo_usuario as USUARIO,'TORNEIO' as MODULO  FROM tipospagamentos  LEFT JOIN movimento ON  mo_tipo_pag=tp_id  where mo_ma_status = '" & CXMOD & "' and mo_cx_id = " & CXID & " GROUP BY tp_id,mo_tipo_pag UNION " & ABT_VAL_PAGAR & "UNION SELECT IF(CONCAT('ASSOCIADOS-', tp_descricao) IS NULL,'ASSOCIADOS',CONCAT('ASSOCIADOS-', tp_descricao)) as Descricão, IF(sum(ra_valor_assoc) IS NULL,0,(sum(ra_valor_assoc)*" & DIMINUIR_FICHAS & ")) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag,ra_usuario as USUARIO,'TORNEIO' as MODULO  FROM relatorio_associados LEFT JOIN tipospagamentos ON  tp_id=ra_tipopag WHERE  ra_cx_id = " & CXID & " and ra_fechamento=1 GROUP BY ra_tipopag UNION SELECT IF(CONCAT('ACAO SOCIAL-', tp_descricao) IS NULL,'ACAO SOCIAL',CONCAT('ACAO SOCIAL-', tp_descricao)) as Descricão, IF(sum(rac_valor) IS NULL,0,(sum(rac_valor)* " & DIMINUIR_FICHAS & ")) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag,ra_usuario as USUARIO,'TORNEIO' as MODULO   FROM relatorio_acaosocial LEFT JOIN tipospagamentos ON  tp_id=ra_tipopag WHERE  rac_cx_id = " & CXID & " and rac_fechamento=1 GROUP BY ra_tipopag UNION SELECT rc_descricao as Descricão, IF(rc_valor IS NULL,0,rc_valor) AS Valor,rc_id AS ID,rc_cpf AS Documento, rc_tr_id AS Torneio,rc_cartao AS Cartao,rc_manual as manual,'0' as TipoPag, rc_usuario as USUARIO,'TORNEIO' as MODULO FROM relatorio_caixa WHERE rc_cx_id =" & CXID & " AND rc_ma_status='" & CXMOD & "' AND rc_manual=1;"
            ElseIf CXMOD = "F" Then
                ' Cash-game block shows document, date and compensation because its receipt rows
                ' carry the data needed to mark a payment compensated.
                DgvListado.Columns("Documento").Visible = True
                DgvListado.Columns("Data").Visible = True
                DgvListado.Columns("Compensado").Visible = True
                Dim ABT_VAL_PAGAR As String = Nothing
                Dim ABT_REL_PAGAR As String = Nothing
                If MetodoTravaSiste.CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpZenraRel Or MetodoTravaSiste.CodigoEmp > 0 Then
                    ' Reported as 0 when a client returned more than they took; otherwise
                    ' devolvidas - quantidade - recebido + pago, rounded to whole units. Taking
                    ' 300, returning 100 and paying 150 gives -200 (not > 0), then 100 - 300 - 0 +
                    ' 150 = -50.
                    ABT_VAL_PAGAR = " SELECT
                                    IF((cl_apelido <> ''),CONCAT (cl_apelido,'-',cl_nome,' | TEM A PAGAR : ') ,
                                    CONCAT (cl_nome,' | TEM A PAGAR : ')) AS 'Descricão',
                                    IF(SUM(mo_devolvidas-mo_quantidade)>0,0,CAST(SUM((mo_devolvidas-mo_quantidade-mo_recebido+mo_pago)) AS DECIMAL(10,0))) AS Valor,
                                    ' ' AS ID, 
                                    cl_cpf AS Documento, 
                                    ' ' AS Torneio,' ' AS Cartao,
                                    '0' AS manual,
                                    '0' AS TipoPag,
                                    ' ' AS Data, 0 AS Compensado,
                                    mo_usuario  as USUARIO, 
                                   'CASH GAME' as MODULO
                                    From movimento
                                    Left JOIN cliente ON cl_cpf = mo_cpf
                                    WHERE mo_cx_id =" & CXID & " 
                                    AND mo_ma_status = 'F'
                                    AND mo_status='A'
                                    GROUP BY mo_cpf "
                Else
                    ABT_VAL_PAGAR = "SELECT 'Total dos devedores' as Descricão, 
                              IF(sum(mo_devolvidas-mo_quantidade)>0,0,cast(sum((mo_devolvidas-mo_quantidade-mo_recebido+mo_pago)) as DECIMAL(10,0))) AS Valor,
                              ' ' AS ID, 
                              ' ' AS Documento, 
                              ' ' AS Torneio,
                              ' ' AS Cartao,
                              '0' as manual,
                              '0' as TipoPag,
                              ' ' As Data, 
                              0 as Compensado,
                              mo_usuario  as USUARIO, 
                              'CASH GAME' as MODULO   FROM  movimento where mo_cx_id =" & CXID & "  and mo_ma_status = '" & CXMOD & "' and mo_status='A' "
                End If

                ' Received payments for the session, shown negative: one row per movement for
                ' payment type 7 (with document, card and compensation date) and one summed row
                ' per other payment type.
                ABT_REL_PAGAR = "SELECT IF((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' | RECEBIDO EM ', tp_descricao,' : ') ,
                                   CONCAT (cl_nome,' | RECEBIDO EM ', tp_descricao,' : ')) as 'Descricão',
                                   -mo_recebido AS Valor,
                                   ' ' AS ID, 
                                    mo_documento AS Documento, 
                                   ' ' AS Torneio,
                                    mo_cartao AS Cartao,
                                   '3' AS manual,
                                    mo_tipo_pag AS TipoPag,
                                    mo_data_compensado AS Data,
                                    mo_compensado AS Compensado,
                                    mo_usuario  as USUARIO, 
                                    'CASH GAME' as MODULO   
                                    From movimento
                                    Left JOIN cliente ON cl_cpf = mo_cpf
                                    LEFT JOIN tipospagamentos ON tp_id=mo_tipo_pag
                                    WHERE mo_cx_id=" & CXID & " 
                                    AND mo_tipo_pag=7
                                    AND mo_ma_status='F'
                                    AND mo_recebido>0
                                    UNION
                                    SELECT CONCAT('RECEBIDO EM ', tp_descricao,' : ') AS 'Descricão',
                                    -SUM(mo_recebido) AS Valor,
                                    ' ' AS ID, ' ' AS Documento, 
                                    ' ' AS Torneio,0 AS Cartao,
                                    '3' as manual,
                                    mo_tipo_pag as TipoPag,
                                    mo_data_compensado As Data,
                                    mo_compensado as Compensado,
                                    mo_usuario  as USUARIO, 
                                    'CASH GAME' as MODULO   
                                    FROM movimento
                                    LEFT JOIN cliente ON cl_cpf = mo_cpf
                                    LEFT JOIN tipospagamentos ON tp_id=mo_tipo_pag
                                    WHERE mo_cx_id=" & CXID & "
                                    AND mo_ma_status='F'
                                    AND mo_recebido>0
                                    AND mo_tipo_pag<>7
                                    GROUP BY mo_tipo_pag
                                    "
                ' Cash-game query: payments per type, bar chips paid with type 4, the debtor
                ' lines, clients with money to receive, returned chips per movement (manual '2'),
                ' the receipt rows, then manual entries. A client is listed as TEM A RECEBER only
                ' when pago + devolvidas - quantidade - recebido over all their F movements is
                ' above 0, e.g. 500 + 200 - 600 - 50 = 50.
                CmdTxt = "SELECT tp_descricao as Descricão, IF(sum(mo_pago" & FICHAS_IGNORAR_BAR & ") IS NULL,0,(sum(mo_pago" & FICHAS_IGNORAR_BAR & ")* " & DIMINUIR_FICHAS & ")) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag,' ' As Data, 0 as Compensado,mo_usuario  as USUARIO, 'CASH GAME' as MODULO   FROM tipospagamentos  LEFT JOIN movimento ON  mo_tipo_pag=tp_id  where mo_ma_status = '" & CXMOD & "' and mo_cx_id = " & CXID & " GROUP BY tp_id,mo_tipo_pag UNION SELECT 'Fichas do Bar' as 'Descricão', IF(sum(mo_pago) IS NULL,0,(sum(mo_pago)* " & DIMINUIR_FICHAS & ")) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag ,' ' As Data, 0 as Compensado, mo_usuario as USUARIO, 'CASH GAME' as MODULO  FROM tipospagamentos  LEFT JOIN movimento ON  mo_tipo_pag=tp_id  where mo_ma_status = 'M' and tp_id = 4 and mo_cx_id = " & CXID & " UNION " & ABT_VAL_PAGAR & "UNION SELECT IF((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' | TEM A RECEBER') ,concat (cl_nome,' | TEM A RECEBER ')) AS 'Descricão',
CAST((sum(mo_pago+mo_devolvidas-mo_quantidade)-sum(mo_recebido)) as DECIMAL(10,0)) as Valor,
' ' AS ID,
mo_cpf AS Documento,
' ' AS Torneio,
'' AS Cartao,
'4' AS manual,
'0' as TipoPag,
' ' As Data,
0 AS Compensado ,mo_usuario  as USUARIO, 'CASH GAME' as MODULO 
FROM(movimento, material, cliente)
WHERE mo_cx_id =" & CXID & "
AND mo_codmat = ma_codmat
AND ma_status = 'F'
AND mo_ma_status = 'F'
AND mo_cpf = cl_cpf
AND (SELECT CAST((SUM(mo_pago+mo_devolvidas-mo_quantidade)-SUM(mo_recebido)) AS DECIMAL(10,0)) FROM movimento WHERE  mo_ma_status = 'F' AND mo_cpf = cl_cpf)>0  GROUP BY mo_cartao,mo_status UNION SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' | DEVOLIDOS : ') ,concat (cl_nome,' | DEVOLIDOS : ')) as 'Descricão',mo_devolvidas AS Valor,' ' AS ID, mo_cpf AS Documento, ' ' AS Torneio,mo_cartao AS Cartao,'2' as manual,'0' as TipoPag,' ' As Data, 0 as Compensado,mo_usuario  as USUARIO, 'CASH GAME' as MODULO   FROM movimento LEFT JOIN cliente ON cl_cpf = mo_cpf WHERE mo_cx_id=" & CXID & " AND mo_ma_status='F' AND mo_devolvidas>0 UNION " & ABT_REL_PAGAR & "UNION SELECT rc_descricao as Descricão, IF(rc_valor IS NULL,0,rc_valor) AS Valor,rc_id AS ID,rc_cpf AS Documento, rc_tr_id AS Torneio,rc_cartao AS Cartao,rc_manual as manual,'0' as TipoPag,' ' As Data, 0 as Compensado,rc_usuario as USUARIO, 'CASH GAME' as MODULO  FROM relatorio_caixa WHERE rc_cx_id =" & CXID & " AND rc_ma_status='" & CXMOD & "' AND rc_manual=1; "
            ElseIf CXMOD = "M" Then
                ' Bar block: payments per type, product cost as a negative sum, and one debtor
                ' total with the sign flipped. A debt of 80 (items minus paid, devolvidas and
                ' discount, plus mo_valortaxa) is shown as -80. Manual entries for status M close
                ' the query.
                DgvListado.Columns("Documento").Visible = False
                DgvListado.Columns("Data").Visible = False
                DgvListado.Columns("Compensado").Visible = False
                CmdTxt = "SELECT tp_descricao as 'Descricão', IF(sum(mo_pago" & FICHAS_IGNORAR_BAR & ") IS NULL,0,(sum(mo_pago" & FICHAS_IGNORAR_BAR & ")* " & DIMINUIR_FICHAS & ")) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,tp_id as TipoPag,mo_usuario as USUARIO, 'BAR' as MODULO FROM tipospagamentos  LEFT JOIN movimento ON  mo_tipo_pag=tp_id  where mo_ma_status = '" & CXMOD & "'  and mo_cx_id = " & CXID & " GROUP BY tp_id,mo_tipo_pag UNION SELECT 'Custo de Produtos' as 'Descricão', IF((sum(mo_quantidade*mo_compra)*-1) IS NULL,0,(sum(mo_quantidade*mo_compra)*-1)) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,0 as TipoPag,mo_usuario as USUARIO, 'BAR' as MODULO FROM movimento where mo_ma_status = '" & CXMOD & "' and mo_cx_id = " & CXID & " UNION SELECT 'Total dos devedores' as Descricão, IF(cast(sum(mo_quantidade * mo_valor-(mo_pago+mo_devolvidas+mo_desc-mo_valortaxa)) as DECIMAL(10,2)) IS NULL,0,cast((sum(mo_quantidade * mo_valor-(mo_pago+mo_devolvidas+mo_desc-mo_valortaxa))*-1) as DECIMAL(10,2))) AS Valor,' ' AS ID, ' ' AS Documento, ' ' AS Torneio,' ' AS Cartao,'0' as manual,'0' as TipoPag,mo_usuario as USUARIO, 'BAR' as MODULO  FROM  movimento where mo_cx_id =" & CXID & "  and mo_ma_status = '" & CXMOD & "' and mo_status='A'  UNION SELECT rc_descricao as Descricão, IF(rc_valor IS NULL,0,rc_valor) AS Valor,rc_id AS ID,rc_cpf AS Documento, rc_tr_id AS Torneio,rc_cartao AS Cartao,rc_manual as manual,'0' as TipoPag,rc_usuario  as USUARIO, 'BAR' as MODULO FROM relatorio_caixa WHERE rc_cx_id =" & CXID & " AND rc_ma_status='" & CXMOD & "' AND rc_manual=1;"
            End If
        End If
        ' CmdTxt holds the query for whichever branch ran above.
        Dim CMD As MySqlCommand = connection3.CreateCommand()
        Dim DataReader3 As MySqlDataReader = Nothing
        connection3.Close()
        connection3.Open()
        Try
            CMD.CommandText = CmdTxt
            DataReader3 = CMD.ExecuteReader
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "EconomiC Poker Clube - CAIXA TORNEIO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Each column is copied only when not NULL; otherwise the local keeps its default
        ' (Nothing, 0 or a single space), so the grid gets no DBNull values.
        While DataReader3.Read
            Dim Descricão As String = Nothing
            Dim Valor As Decimal = Nothing
            Dim ID As String = Nothing
            Dim Documento As String = Nothing
            Dim Torneio As String = Nothing
            Dim Cartao As String = Nothing
            Dim manual As Integer = Nothing
            ' Inferred as Integer; text values such as '0' from the query are converted on
            ' assignment.
            Dim TipoPag = 0
            Dim Data As String = Nothing
            Dim Compensado As Integer = Nothing
            Dim Usuario As String = " "
            Dim Modulo As String = " "
            If Not IsDBNull(DataReader3.Item("Descricão")) Then
                Descricão = DataReader3.Item("Descricão")
            End If
            If Not IsDBNull(DataReader3.Item("Valor")) Then
                Valor = DataReader3.Item("Valor")
            End If
            If Not IsDBNull(DataReader3.Item("ID")) Then
                ID = DataReader3.Item("ID")
            End If
            If Not IsDBNull(DataReader3.Item("Documento")) Then
                Documento = DataReader3.Item("Documento")
            End If
            If Not IsDBNull(DataReader3.Item("Torneio")) Then
                Torneio = DataReader3.Item("Torneio")
            End If
            If Not IsDBNull(DataReader3.Item("Cartao")) Then
                Cartao = DataReader3.Item("Cartao")
            End If
            If Not IsDBNull(DataReader3.Item("manual")) Then
                manual = DataReader3.Item("manual")
            End If
            If Not IsDBNull(DataReader3.Item("TipoPag")) Then
                TipoPag = DataReader3.Item("TipoPag")
            End If
            ' Tournament and bar result sets have no Data or Compensado column, so looking them up
            ' throws; the Catch leaves Data empty and Compensado at 0 for those rows.
            Try
                If Not IsDBNull(DataReader3.Item("Data")) Then
                    Data = DataReader3.Item("Data")
                End If
                If Not IsDBNull(DataReader3.Item("Compensado")) Then
                    Compensado = DataReader3.Item("Compensado")
                End If
                ' Non-blank dates are parsed with the current culture and shown as dd/MM/yyyy; the
                ' single-space placeholder trims to empty and is left alone.
                If Trim(Data) <> Nothing Then
                    Data = CDate(Data).ToString("dd/MM/yyyy")
                End If
            Catch ex As Exception
                Data = Nothing
            End Try
            If Not IsDBNull(DataReader3.Item("USUARIO")) Then
                Usuario = DataReader3.Item("USUARIO")
            End If
            If Not IsDBNull(DataReader3.Item("MODULO")) Then
                Modulo = DataReader3.Item("MODULO")
            End If
            ' Rows with a blank description are dropped. TEM A RECEBER rows are added only when
            ' the amount is positive, so a client whose balance here is 0 or negative does not
            ' appear.
            If Trim(Descricão) <> Nothing Then
                If Descricão.Contains("| TEM A RECEBER") Then
                    If Valor > 0 Then
                        Me.DgvListado.Rows.Add(Descricão, Valor, ID, Documento, Torneio, Cartao, manual, TipoPag, Data, Compensado, Usuario, Modulo)
                    End If
                Else
                    Me.DgvListado.Rows.Add(Descricão, Valor, ID, Documento, Torneio, Cartao, manual, TipoPag, Data, Compensado, Usuario, Modulo)
                End If
            End If
            ' Helper columns are hidden but keep their values for Format_coluna and the click
            ' handlers. These lines sit inside the loop, so they take effect only when at least
            ' one row is read.
            DgvListado.Columns("ID").Visible = False
            DgvListado.Columns("Torneio").Visible = False
            DgvListado.Columns("Cartao").Visible = False
            DgvListado.Columns("manual").Visible = False
            DgvListado.Columns("TipoPag").Visible = False
            DgvListado.Columns("ClmTxtUsuario").Visible = False
            DgvListado.Columns("Valor").DefaultCellStyle.Format = "c2"
        End While
        connection3.Close()
    End Sub
    ''' <summary>
    ''' True while the grid shows the payment-type detail instead of the summary; BtnExcel does
    ''' nothing then, and LER_CAIXA clears it.
    ''' </summary>
    Dim relCheq As Boolean = False
    ''' <summary>
    ''' Walks every row once, setting read-only state, back and fore colours and visibility, and
    ''' accumulating the totals. Colour assignments later in the loop overwrite earlier ones, so
    ''' e.g. a TEM A RECEBER row always ends blue. Each Contains call on CellValue has its own Try
    ''' because the description can be Nothing.
    ''' </summary>
    Public Sub Format_coluna()
        Me.DgvListado.Refresh()
        ValorTotal = 0
        ValorLiquido = 0
        ValorAPagar = 0
        ValorAReceber = 0
        For linha As Integer = 0 To DgvListado.RowCount - 1 Step 1
            rcvalor_dup = 0
            CellValue = Nothing
            DgvListado.Rows(linha).ReadOnly = True
            Try
                ' A blank or non-numeric Valor cell throws on conversion and counts as 0.
                rcvalor_dup = DgvListado.Rows(linha).Cells(1).Value
            Catch ex As Exception
                rcvalor_dup = 0
            End Try
            CellValue = DgvListado.Rows(linha).Cells(0).Value
            ' Negative amounts get a pink background; later rules may replace it.
            If rcvalor_dup < 0 Then
                If CellValue <> Nothing Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.PaleVioletRed
                Else
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.White
                End If
            Else
                DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.White
            End If
            ' Debtor lines are forced to red with white text whatever their sign.
            If Trim(CellValue) <> Nothing Then
                If CellValue = "Total dos devedores" Or CellValue.Contains(" | TEM A PAGAR") Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.Red
                    DgvListado.Rows(linha).DefaultCellStyle.ForeColor = Color.White
                End If
            End If
            ' A row described exactly 'Pago clientes' is hidden but still goes through the totals
            ' below.
            If CellValue = "Pago clientes" Then
                DgvListado.Rows(linha).Visible = False
            Else
                DgvListado.Rows(linha).Visible = True
            End If
            Dim tipo As Integer = DgvListado.Rows(linha).Cells("TipoPag").Value
            ' Every positive amount is added to ValorTotal; the TipoPag value only picks the
            ' colour (1 green, 3 moccasin, 2 and 4 upward light cyan, 0 or negative no colour).
            If rcvalor_dup > 0 Then
                If tipo = 1 Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.LightGreen
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 2 Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 3 Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.Moccasin
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 4 Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 5 Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 6 Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 7 Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                ElseIf tipo = 8 Or tipo > 8 Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.LightCyan
                    ValorTotal += rcvalor_dup
                Else
                    ValorTotal += rcvalor_dup
                End If
            Else
                ' Zero or negative amounts count only on computed lines (manual 0) and are added
                ' with the sign flipped. Product cost of -300 adds 300; receipts (3), returns (2),
                ' amounts to receive (4) and manual entries are left out here.
                If DgvListado.Rows(linha).Cells("manual").Value = "0" Then
                    ValorTotal += rcvalor_dup * -1
                End If
            End If
            ' VB compares the stored integer codes with these strings numerically. The extra sum
            ' collects rows whose code is none of 0, 2, 3 or 4 (the manual relatorio_caixa
            ' entries), except for the named total lines.
            If DgvListado.Rows(linha).Cells("manual").Value <> "2" And DgvListado.Rows(linha).Cells("manual").Value <> "3" _
                And DgvListado.Rows(linha).Cells("manual").Value <> "4" _
                And DgvListado.Rows(linha).Cells("manual").Value <> "0" Then
                If CellValue <> "Total dos devedores" And CellValue <> "Custo de Produtos" And CellValue <> "Fichas do Bar" And CellValue <> "Pago clientes" And CellValue <> "JP" Then
                    ValorLiquido += rcvalor_dup
                End If
            End If
            Try
                ' Returned-chip rows are brown and locked.
                If DgvListado.Rows(linha).Cells("manual").Value = "2" Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.Peru
                    DgvListado.Rows(linha).ReadOnly = True
                End If
            Catch ex As Exception

            End Try
            Try
                ' Received-payment rows are sky blue and locked, replacing the pink set for their
                ' negative amount.
                If DgvListado.Rows(linha).Cells("manual").Value = "3" Then
                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.SkyBlue
                    DgvListado.Rows(linha).ReadOnly = True
                End If
            Catch ex As Exception

            End Try
            Try
                If CellValue.Contains(" | TEM A RECEBER") Then
                    ' Sum of TEM A RECEBER amounts, shown as the amount to receive.
                    ValorAReceber += rcvalor_dup

                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.Blue
                    DgvListado.Rows(linha).DefaultCellStyle.ForeColor = Color.White
                    DgvListado.Rows(linha).ReadOnly = True
                End If
            Catch ex As Exception

            End Try
            Try
                If CellValue.Contains(" | TEM A PAGAR") Then
                    ' Added with the sign flipped, so a debtor amount of 50 contributes -50 and
                    ' one of -50 contributes 50.
                    ValorAPagar += rcvalor_dup * -1

                    DgvListado.Rows(linha).DefaultCellStyle.BackColor = Color.Red
                    DgvListado.Rows(linha).DefaultCellStyle.ForeColor = Color.White
                    DgvListado.Rows(linha).ReadOnly = True
                End If
            Catch ex As Exception

            End Try
        Next
        DgvListado.Refresh()

        ' Cash balance: ValorTotal 1000, ValorAPagar -50 and manual entries -200 give 1000 - 50 -
        ' 200 = 750.
        ValorLiquido = ValorTotal + ValorAPagar + ValorLiquido
        LblSomme.Text = Format(ValorTotal, "N2")
        LblValCaixa.Text = Format(ValorLiquido, "N2")
        LblValReceber.Text = Format(ValorAReceber, "N2")
    End Sub
    ''' <summary>
    ''' Exports the summary grid through Frm_Excel, but never while the detail view is shown.
    ''' </summary>
    Private Sub BtnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExcel.Click
        If relCheq = True Then
            Exit Sub
        End If
        Try
            ' Reading row 0 throws on an empty grid, which ends the handler before the dialog
            ' opens.
            If DgvListado.Rows(0).Cells(0).Value = Nothing Then
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        caixa_relatorio = 1
        ' Closing the default instance first makes ShowDialog open it afresh; caixa_relatorio
        ' stays 1 only for the dialog's lifetime.
        Frm_Excel.Close()
        Frm_Excel.ShowDialog()
        Frm_Excel.Close()
        caixa_relatorio = 0
    End Sub
    Private Sub Btn_Fechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Fechar.Click
        Me.Close()
    End Sub
    Private Sub DgvListado_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvListado.EditingControlShowing
        ' The grid reuses its editing TextBox, so the handler is removed before it is added to
        ' keep it attached only once.
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox = TryCast(e.Control, TextBox)
            RemoveHandler tb.KeyPress, AddressOf Tb_KeyPress
            AddHandler tb.KeyPress, AddressOf Tb_KeyPress
        End If
    End Sub
    ''' <summary>
    ''' In the Valor column only digits, control keys, comma and minus get through; other columns
    ''' accept any key. The comma and minus checks run last so they re-allow those keys after the
    ''' digit filter rejected them.
    ''' </summary>
    Private Sub Tb_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Me.DgvListado.CurrentCell.ColumnIndex = 1 Then
            If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) Then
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
    Private Sub Btn_atualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_atualizar.Click
        LER_CAIXA()
    End Sub
    ''' <summary>
    ''' Shows two sums for a session as 'TOTCOMP / TOTDEV': cash-game quantities for material code 4
    ''' and returned quantities for material code 0, each 0 when NULL, e.g. '12 / 5'. The two
    ''' queries run one after the other on the same command and connection.
    ''' </summary>
    Private Sub VerificarTrancoesFichas(ByVal CXID As Integer)
        LblTranscaoFichas.Text = "0" & " / " & "0"
        Dim myReader As MySqlDataReader = Nothing
        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        Dim TOTCOMP As Integer = 0
        command.CommandText = Nothing
        ' A missing sum stays 0, since the NULL check keeps the initial value.
        command.CommandText = "Select SUM(mo_quantidade) " & " as TOTCOM from movimento" & " where mo_cx_id=" & CXID & " AND mo_ma_status='F'" & " AND mo_codmat=4 "
        Try
            myReader = command.ExecuteReader
            If myReader.Read Then
                If Not IsDBNull(myReader.Item("TOTCOM")) Then
                    TOTCOMP = myReader.Item("TOTCOM")
                End If

            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
        'CONTA AS FICHAS EMPRESTADAS
        connection.Close()
        Dim TOTDEV As Integer = 0
        command.CommandText = Nothing
        connection.Open()
        ' The connection is closed and reopened between the two readers because the first reader
        ' is not closed explicitly.
        command.CommandText = "Select SUM(mo_devolvidas) " & " as TOTDEV from movimento" & " where mo_cx_id=" & CXID & " AND mo_ma_status='F'" & " AND mo_codmat=0"
        Try
            myReader = command.ExecuteReader
            If myReader.Read Then
                If Not IsDBNull(myReader.Item("TOTDEV")) Then
                    TOTDEV = myReader.Item("TOTDEV")
                End If
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
        connection.Close()
        'MOSTRA AS FICHAS EMPRESTADAS
        LblTranscaoFichas.Text = TOTCOMP & " / " & TOTDEV
    End Sub
    Dim UpdateCompensado As Boolean = False
    ''' <summary>
    ''' Handles clicks on the Compensado checkbox (column 9). EndEdit commits the click first, so
    ''' the cell already holds the new checked state when it is read.
    ''' </summary>
    Private Sub DgvListado_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvListado.CellContentClick
        Try
            UpdateCompensado = True
            DgvListado.EndEdit()
            Dim AQCOMPEN As Boolean = DgvListado.CurrentRow.Cells("Compensado").Value
            If AQCOMPEN = True Then
                mo_compensado = 1
            Else
                mo_compensado = 0
            End If
            ' Row and column are kept in fields because SubUpdateCompensado reads the row from
            ' RowsEdit.
            RowsEdit = DgvListado.CurrentCell.RowIndex
            ColumEdit = DgvListado.CurrentCell.ColumnIndex
            ' The save happens only for rows with a description and a date, which in practice are
            ' the cash-game receipt rows.
            If ColumEdit = 9 Then
                If Trim(DgvListado.CurrentRow.Cells(0).Value) <> Nothing Then
                    Try
                        If Trim(DgvListado.CurrentRow.Cells("Data").Value) <> Nothing Then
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
                    ' A row without a description cannot be saved; its box is unticked and the
                    ' whole report is rebuilt.
                    DgvListado.CurrentRow.Cells("Compensado").Value = False
                    LER_CAIXA()
                End If
            End If
            UpdateCompensado = False
        Catch ex As Exception

        End Try
    End Sub
    Dim RowsEdit As Integer = 0
    Dim ColumEdit As Integer = 0
    ''' <summary>
    ''' Writes the current row's compensation flag, document and date to movimento. The date cell
    ''' must be dd/MM/yyyy and is sent as yyyy/MM/dd; an empty cell is sent as '0000/00/00'. Every F
    ''' movement of this session with the row's card number and payment type is updated.
    ''' </summary>
    Private Sub SubUpdateCompensado()
        Dim AQCOMPEN As Boolean = DgvListado.Rows(RowsEdit).Cells("Compensado").Value
        If AQCOMPEN = True Then
            mo_compensado = 1
        Else
            mo_compensado = 0
        End If
        If Trim(DgvListado.Rows(RowsEdit).Cells(0).Value) <> Nothing Then
            Try
                ' A blank date becomes the zero-date marker, which the next step rewrites into
                ' year-first order.
                If Trim(DgvListado.Rows(RowsEdit).Cells("Data").Value) = Nothing Then
                    mo_data_compensado = "00/00/0000"
                Else
                    mo_data_compensado = DgvListado.Rows(RowsEdit).Cells("Data").Value
                End If
                If mo_data_compensado = "00/00/0000" Then
                    mo_data_compensado = "0000/00/00"
                Else
                    Dim result As DateTime
                    ' TryParseExact leaves result at DateTime's default on failure, which equals
                    ' Nothing, so a bad date is reported, the cell is cleared and nothing is
                    ' written.
                    DateTime.TryParseExact(mo_data_compensado,
                    "dd/MM/yyyy",
                    Nothing,
                    Globalization.DateTimeStyles.None,
                    result)
                    If result = Nothing Then
                        MessageBox.Show("Digite a Data Corretamente! Exemplo: " & Now.ToString("dd/MM/yyyy"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DgvListado.Rows(RowsEdit).Cells("Data").Value = Nothing
                        Exit Sub
                    Else
                        mo_data_compensado = result.ToString("yyyy/MM/dd")
                    End If
                End If
                numero = DgvListado.Rows(RowsEdit).Cells("Cartao").Value
                mo_documento = DgvListado.Rows(RowsEdit).Cells("Documento").Value
                Tp = DgvListado.Rows(RowsEdit).Cells("TipoPag").Value
            Catch ex As Exception

            End Try
        Else
            Exit Sub
        End If
        Dim command As MySqlCommand = connection.CreateCommand()
        Dim myReader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        command.CommandText = Nothing
        ' Card, session and payment type are concatenated as numbers; document and date go as
        ' parameters so text from the grid is sent as values.
        command.CommandText = "UPDATE movimento SET mo_compensado=" & mo_compensado & " ," _
        & "mo_documento=@mo_documento ," _
        & "mo_data_compensado=@mo_data_compensado WHERE " _
        & "mo_cartao=" & numero & " AND mo_cx_id= " _
        & CAIX_ID & " AND mo_ma_status='F' AND mo_tipo_pag=" & Tp & ""
        ' A Nothing document or date is sent as empty text.
        command.Parameters.AddWithValue("@mo_documento", If(mo_documento, ""))
        command.Parameters.AddWithValue("@mo_data_compensado", If(mo_data_compensado, ""))
        Try
            command.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        connection.Close()
    End Sub
    ''' <summary>
    ''' Fields shared by the checkbox handler and SubUpdateCompensado: the row's card, document,
    ''' payment type, flag and formatted date.
    ''' </summary>
    Dim mo_compensado As Integer = 0
    Dim numero As Integer = 0
    Dim cpf As String = Nothing
    Dim Tp As Integer = 0
    Dim mo_documento As String = Nothing
    Dim mo_data_compensado As String = Nothing
    ''' <summary>
    ''' Opens the per-client detail for a payment-type row. The module filter is all three statuses
    ''' by default; in the per-module view it is narrowed to the row's own module.
    ''' </summary>
    Private Sub DgvListado_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvListado.CellDoubleClick
        Dim descriç2 As String = Nothing
        Dim Modulo As String = "'M','T','F'"
        Try
            If Not IsDBNull(DgvListado.CurrentRow.Cells("Descricão").Value) Then
                descriç2 = DgvListado.CurrentRow.Cells("Descricão").Value
            End If
        Catch ex As Exception
        End Try
        If ChkPorModulo.Checked = True Then
            Try
                If Not IsDBNull(DgvListado.CurrentRow.Cells("ClmTxtMudolo").Value) Then
                    Modulo = DgvListado.CurrentRow.Cells("ClmTxtMudolo").Value
                    ' Maps the module label back to the quoted status letter used in the SQL IN
                    ' list, e.g. 'CASH GAME' to 'F'.
                    If Modulo.ToUpper = "TORNEIO" Then
                        Modulo = "'T'"
                    ElseIf Modulo.ToUpper = "CASH GAME" Then
                        Modulo = "'F'"
                    ElseIf Modulo.ToUpper = "BAR" Then
                        Modulo = "'M'"
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
        ' Receipt rows are skipped, as are rows that are compensated or have TipoPag 0.
        If descriç2 IsNot Nothing AndAlso descriç2.Contains(" | RECEBIDO EM") = False Then
            Dim quemcompensou As Integer = 0
            Try
                If Not IsDBNull(DgvListado.CurrentRow.Cells("Compensado").Value) Then
                    quemcompensou = DgvListado.CurrentRow.Cells("Compensado").Value
                End If
            Catch ex As Exception

            End Try
            Try
                If DgvListado.CurrentRow.Cells("TipoPag").Value > 0 And quemcompensou = 0 Then
                    RelatoriosCartoaJogadores(DgvListado.CurrentRow.Cells("Descricão").Value, Modulo)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Replaces the summary grid with seven detail columns, then looks up the payment-type id whose
    ''' description equals the clicked text. The grid is emptied before the lookup, so when no id is
    ''' found it stays empty until LER_CAIXA rebuilds it.
    ''' </summary>
    Private Sub RelatoriosCartoaJogadores(ByVal tp_descricao As String, ByVal status As String)
        Me.DgvListado.DataSource = Nothing
        Me.DgvListado.Enabled = True
        Me.DgvListado.ReadOnly = True
        Try
            Me.DgvListado.Rows.Clear()
        Catch ex As Exception

        End Try
        Try
            Me.DgvListado.Columns.Clear()
        Catch ex As Exception

        End Try

        ' Only name, date, payment type and value are visible; module, card charge and total are
        ' hidden.
        Me.DgvListado.ColumnCount = 7
        Me.DgvListado.Enabled = True
        Me.DgvListado.ReadOnly = True
        Me.DgvListado.Columns(0).Name = "NOME (CPF)"
        Me.DgvListado.Columns(0).Width = 250
        Me.DgvListado.Columns(0).ReadOnly = True
        Me.DgvListado.Columns(1).Name = "MÓDULO"
        Me.DgvListado.Columns(1).Width = 250
        Me.DgvListado.Columns(1).ReadOnly = True
        Me.DgvListado.Columns(1).Visible = False
        Me.DgvListado.Columns(2).Name = "DATA"
        Me.DgvListado.Columns(2).Width = 250
        Me.DgvListado.Columns(2).ReadOnly = True
        Me.DgvListado.Columns(3).Name = "Tipo pagamento"
        Me.DgvListado.Columns(3).Width = 250
        Me.DgvListado.Columns(3).ReadOnly = True
        Me.DgvListado.Columns(4).Name = "VALOR"
        Me.DgvListado.Columns(4).Width = 250
        Me.DgvListado.Columns(4).ReadOnly = True
        Me.DgvListado.Columns(4).DefaultCellStyle.Format = "N2"
        Me.DgvListado.Columns(5).Name = "Val.Financeiro"
        Me.DgvListado.Columns(5).Width = 250
        Me.DgvListado.Columns(5).ReadOnly = True
        Me.DgvListado.Columns(5).DefaultCellStyle.Format = "N2"
        Me.DgvListado.Columns(5).Visible = False
        Me.DgvListado.Columns(6).Name = "Total"
        Me.DgvListado.Columns(6).Width = 250
        Me.DgvListado.Columns(6).ReadOnly = True
        Me.DgvListado.Columns(6).DefaultCellStyle.Format = "N2"
        Me.DgvListado.Columns(6).Visible = False

        Dim CMD As MySqlCommand = connection5.CreateCommand()
        Dim DataReader3 As MySqlDataReader = Nothing
        connection5.Close()
        connection5.Open()

        ' Exact match on the description, so rows labelled e.g. 'ASSOCIADOS-...' find no payment
        ' type.
        CMD.CommandText = "SELECT * FROM tipospagamentos WHERE tp_descricao =@tp_descricao "
        CMD.Parameters.AddWithValue("@tp_descricao", If(tp_descricao, ""))

        Try
            DataReader3 = CMD.ExecuteReader

        Catch myerror As Exception

            MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection5.Close()
            Exit Sub
        End Try
        ' Starts at '0'; if several payment types share the description, the last id read wins.
        mo_tipo_pag = "0"
        While DataReader3.Read
            If Not IsDBNull(DataReader3.Item("tp_id")) Then
                mo_tipo_pag = CInt(DataReader3.Item("tp_id"))
            End If
        End While
        connection5.Close()
        ' relCheq marks that the detail is showing, which stops BtnExcel until the summary is
        ' rebuilt.
        If CInt(mo_tipo_pag) > 0 Then
            relCheq = True
            RelTipoPagamento(status, CAIX_ID)
        End If
    End Sub
    Dim mo_tipo_pag As String = Nothing
    ''' <summary>
    ''' Lists paid movements (mo_pago &gt; 0) of the session for the chosen statuses and the payment
    ''' type in mo_tipo_pag, one grid row per group of client, status, session and mo_id, ordered by
    ''' name, date, status and mo_id.
    ''' </summary>
    Private Sub RelTipoPagamento(ByVal mo_ma_status As String, ByVal mo_cx_id As Integer)
        Dim command As MySqlCommand = connection1.CreateCommand
        Dim myReader As MySqlDataReader = Nothing
        Dim sqlracao_assoc As String = Nothing
        connection1.Close()
        connection1.Open()
        ' mo_ma_status arrives as an already quoted list such as 'T' or 'M','T','F', and
        ' mo_tipo_pag as a number, so both go straight into IN lists. sqlracao_assoc is Nothing
        ' here and adds nothing.
        command.CommandText = "SELECT CONCAT(cl_nome,' (',cl_cpf,')') as 'Nome', mo_ma_status as Tipo, " & _
            "mo_data as Data, mo_tipo_pagamento, cast(sum(mo_pago) as decimal(10,2)) as Pago, mo_valor_cartao_cobrado, " & _
            "mo_cartao as Cartao, cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, " & _
            "cast(sum(mo_devolvidas) as decimal(10,2)) as devol, " & _
            "sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, cast(sum(mo_vale) As Decimal(10, 2)) As Vale, " & _
            "mo_status as A_F FROM(movimento, cliente) where " & _
            "" & sqlracao_assoc & "  mo_cpf = cl_cpf and mo_ma_status in (" & mo_ma_status & ") and mo_tipo_pag in (" & mo_tipo_pag & ") " & _
            " and mo_cx_id = " & mo_cx_id & " AND mo_pago>0 " & _
            " group by mo_cpf,mo_ma_status,mo_cx_id,mo_id order by cl_nome,Data,mo_ma_status,mo_id"

        Dim fim As Integer = 0

        Try
            myReader = command.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Reads until the reader runs out or a MySQL error is shown.
        While fim = 0
            Try
                If myReader.Read Then
                    Dim Nome As String = Nothing
                    Dim Tipo As String = Nothing
                    Dim Data As String = Nothing
                    Dim Tipo_pagamento As String = Nothing
                    Dim Pago As Decimal = Nothing
                    Pago = 0
                    Dim Cartao_cobrado As String = Nothing

                    Nome = myReader.Item("Nome")
                    Tipo = myReader.Item("Tipo")
                    Data = CDate(myReader.Item("Data"))
                    Tipo_pagamento = myReader.Item("mo_tipo_pagamento")
                    Pago = myReader.Item("Pago")
                    Cartao_cobrado = myReader.Item("mo_valor_cartao_cobrado")

                    ' Status letters become readable labels: T Torneio, F Fichas, M Bar.
                    If Tipo = "T" Then
                        Tipo = "Torneio"
                    ElseIf Tipo = "F" Then
                        Tipo = "Fichas"
                    ElseIf Tipo = "M" Then
                        Tipo = "Bar"
                    End If
                    ' Paid amount plus the card charge read as text, e.g. 100 and '5' give 105; it
                    ' goes to the hidden Total column.
                    Dim totalff As Decimal = (Convert.ToDouble(Pago) + Cartao_cobrado)
                    With DgvListado.Rows
                        .Add(Nome, Tipo, Data, Tipo_pagamento, Pago, Cartao_cobrado, totalff)
                        .ToString()
                    End With
                Else
                    Exit While
                End If
            Catch myerror As MySql.Data.MySqlClient.MySqlException
                System.Windows.Forms.MessageBox.Show(myerror.Message, "", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit While
            Finally

            End Try
        End While
        connection1.Close()
        DgvListado.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' Programmatic sort mode means clicking a header no longer reorders rows, so the query order
    ''' and the blocks per module stay as loaded.
    ''' </summary>
    Public Sub ColunEncabeCogelado()
        Try
            For coluimm As Integer = 0 To DgvListado.ColumnCount - 1 Step 1
                DgvListado.Columns(coluimm).SortMode = DataGridViewColumnSortMode.Programmatic
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Switching between the combined and per-module views rebuilds the whole report.
    ''' </summary>
    Private Sub ChkPorModulo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPorModulo.CheckedChanged
        LER_CAIXA()
    End Sub
End Class
