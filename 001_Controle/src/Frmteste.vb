' Gathers unrelated form handlers. Choosing a state in ComboBox1 reads the server and database
' from mysql.ini, looks up that state's code in caduf, and fills ComboBox2 with the matching city
' names from cadcid. Button1 copies a folder whose paths come from actualizacaoes.ini, and
' compactaArquivo gzips one file into another. Other handlers build a sample grid with a
' True/False combo column, compute percentages from text boxes, and compare a picker's text with
' the time of day on each timer tick. The connection string and connection fields are rebuilt on
' every state selection, and the stream fields are used only within one compression call.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Data.Sql
Imports System.Text
Imports MySql.Data
Imports MySql.Data.Types
Imports MySql.Data.Common
Imports System.Drawing.Printing
Imports System.Security
Imports System.Net.Mail
Imports System.Net.Mime
Imports System.Drawing.Drawing2D

Public Class Frmteste


#Region "Variables Globais"
    Dim MysqlConn As MySqlConnection
    Dim COMMAND As MySqlCommand
    Dim Conectar As Boolean

    ''' <summary>
    ''' Holds the connection string built from the mysql.ini values and the credentials from
    ''' MetodoLerLogiconINI; each state selection replaces it.
    ''' </summary>
    Public _cadena As String
    Public connection As New MySqlConnection
#End Region

    Private Sub Frmteste_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

        ComboBox2.Items.Clear()
        Conectar = True
        ' The path is relative, so the file is looked up in the process's current directory; when
        ' it is missing, End stops the whole application instead of returning.
        If Not File.Exists("mysql.ini") Then

            MsgBox("O arquivo mysql.ini não foi encontrado.")
            Conectar = False

            End

        Else
            Dim PLinha0 As String
            Dim PLinha1 As String
            Dim BD0 As String
            Dim DS1 As String
            Dim MyFile As StreamReader = File.OpenText("mysql.ini")
            PLinha0 = MyFile.ReadLine()
            ' Mid keeps everything after the first "=", so "DataSource=db01" gives "db01"; with no
            ' "=", InStr returns 0 and the whole line is kept.
            DS1 = Mid(PLinha0, InStr(1, PLinha0, "=", CompareMethod.Binary) + 1, Len(PLinha0))
            ' The second and third lines are skipped, so the database name must be on the fourth
            ' line of the file.
            MyFile.ReadLine()
            MyFile.ReadLine()
            PLinha1 = MyFile.ReadLine()
            BD0 = Mid(PLinha1, InStr(1, PLinha1, "=", CompareMethod.Binary) + 1, Len(PLinha1))
            MyFile.Close()
            Dim open As Boolean = True
            Dim myReader As MySqlDataReader
            Try
                _cadena = "User=" & MetodoLerLogiconINI.UsuarioINI & ";Password=" & MetodoLerLogiconINI.SenhaINI & ";Database=" & BD0 & ";DataSource=" & DS1 & ";Port=3306;"
                connection = New MySqlConnection(_cadena)

            Catch ex As MySqlException
                MessageBox.Show(ex.Message)
                open = False
            End Try

            Try
                connection.Open()
                Dim query0 As String
                query0 = "SELECT * from caduf Where SQL_SIG_UF=@uf"

                COMMAND = New MySqlCommand(query0, connection)
                ' The selected abbreviation goes in as a parameter rather than being joined into
                ' the SQL text.
                COMMAND.Parameters.AddWithValue("@uf", ComboBox1.Text)
                myReader = COMMAND.ExecuteReader()

                ' Each matching row overwrites txtnomuf, so the last row's code stays; with no
                ' match, the box keeps its previous text.
                While myReader.Read()
                    txtnomuf.Text = myReader.GetUInt32("SQL_COD_UF")

                End While
                connection.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message)

            Finally
                connection.Dispose()
            End Try

            connection.Close()
            Try


                connection.Open()
                Dim query0 As String
                query0 = "SELECT * from cadcid Where SQL_COD_UF_CID=@coduf"

                COMMAND = New MySqlCommand(query0, connection)
                ' This query depends on the code that the first query wrote into txtnomuf.
                COMMAND.Parameters.AddWithValue("@coduf", txtnomuf.Text)
                myReader = COMMAND.ExecuteReader()

                ' ComboBox2 was cleared at the top of the handler, so the list holds only the
                ' current state's cities.
                While myReader.Read()
                    Dim sName = myReader.GetString("SQL_NOM_CID")
                    'preencher combobox com a coluna sName
                    ComboBox2.Items.Add(sName)

                End While
                connection.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message)

            Finally
                connection.Dispose()
            End Try

        End If

    End Sub

    Public Sub LoadTorneiosRecord()

        ' RowCount includes the new-record row when the grid lets users add rows.
        txtCount.Text = DgvUF.RowCount

    End Sub

    Private streamFonte As FileStream
    Private streamDestino As FileStream
    Private streamCompactado As Compression.GZipStream
    Private streamDescompactado As Compression.GZipStream

    Public Sub compactaArquivo(ByVal arquivoOrigem As String, ByVal arquivoDestino As String)
        Try
            ' Instancia os streams
            streamFonte = New FileStream(arquivoOrigem, FileMode.Open, FileAccess.Read)
            streamDestino = New FileStream(arquivoDestino, FileMode.Create, FileAccess.Write)
            ' With leaveOpen set to True, closing the gzip stream does not close streamDestino;
            ' the Finally block closes it separately and afterwards, so the compressed trailer is
            ' written while the file is still open.
            streamCompactado = New Compression.GZipStream(streamDestino, Compression.CompressionMode.Compress, True)

            Dim iTamanhoBuffer As Integer = 4096
            ' A VB array bound is the upper index, so this array holds 4097 bytes; each read asks
            ' for at most 4096.
            Dim buffer(iTamanhoBuffer) As Byte
            Dim iIndice As Integer
            Do
                iIndice = streamFonte.Read(buffer, 0, iTamanhoBuffer)
                ' Read returns 0 only at the end of the source file.
                If iIndice = 0 Then Exit Do
                streamCompactado.Write(buffer, 0, iIndice)
            Loop

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If streamFonte IsNot Nothing Then streamFonte.Close()
            If streamCompactado IsNot Nothing Then streamCompactado.Close()
            If streamDestino IsNot Nothing Then streamDestino.Close()
        End Try
    End Sub


    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click


        If Not File.Exists("actualizacaoes.ini") Then

            MsgBox("O arquivo actualizacaoes.ini não foi encontrado.", MsgBoxStyle.Critical, "ERRO:[001]")
            Conectar = False

            End

        Else
            Dim PLinha5 As String
            Dim PLinha6 As String
            Dim Origem5 As String
            Dim Destino6 As String
            Dim MyFile5 As StreamReader = File.OpenText("actualizacaoes.ini")
            PLinha5 = MyFile5.ReadLine()
            ' The first line gives the source folder and the second the destination, each taken
            ' after its "=".
            Origem5 = Mid(PLinha5, InStr(1, PLinha5, "=", CompareMethod.Binary) + 1, Len(PLinha5))
            PLinha6 = MyFile5.ReadLine()
            Destino6 = Mid(PLinha6, InStr(1, PLinha6, "=", CompareMethod.Binary) + 1, Len(PLinha6))
            MyFile5.Close()

            ' AllDialogs shows progress and overwrite prompts; UICancelOption.DoNothing makes a
            ' user cancel return without an exception.
            My.Computer.FileSystem.CopyDirectory(Origem5, Destino6, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)


        End If


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

    End Sub

    Private Sub Teste_Click(sender As Object, e As EventArgs) Handles Teste.Click

        Dim x As Integer = 0
        Dim str As String = Nothing
        str = "-26.824406 - 49.0804527"

        Txt3.Text = str.Remove(22, 0)

    End Sub

    Dim datadesc As String
    Dim horaatual As String
    Dim valdesc As String

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick

        datadesc = DtTePrTimer.Text
        ' The time of day is converted to text using the current culture's format.
        Dim horaagora As String = TimeOfDay

        ' The message appears only when both texts match exactly, so the picker's format must
        ' produce the same text, and a tick must land within that matching second.
        If datadesc = horaagora.ToString Then
            MsgBox("Time Out")
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click


        SendEmail()

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        Dim a1 As Decimal
        Dim b1 As Decimal
        Dim b2 As Decimal
        Dim c1 As Decimal
        Dim c2 As Decimal

        a1 = TextBox11.Text
        b1 = TextBox12.Text
        b2 = TextBox16.Text
        c1 = TextBox14.Text
        c2 = TextBox15.Text

        Dim x As Decimal
        x = 0
        ' For example, b1 = 50 and a1 = 200 give 25. TextBox14 was already read into c1 before
        ' being overwritten here.
        x = (b1 / a1) * 100
        TextBox14.Text = x

        Dim y As Decimal
        y = 0
        ' This is b2 as a percentage of b1. For example, b2 = 30 and b1 = 150 gives 20. With b1
        ' zero, as TextBox12 starts, nothing is computed and TextBox15 keeps its text.
        If b1 <> 0 Then
            y = (b2 / b1) * 100
            TextBox15.Text = y
        End If

    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        Dim z As String = Nothing
        ' The cell named "cmb" exists only after Button5 has added the combo column.
        z = DataGridView1.CurrentRow.Cells("cmb").Value

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        ' ColumnCount creates three text columns; the combo column is appended as the fourth after
        ' the rows, so its cells in those rows start empty.
        DataGridView1.ColumnCount = 3
        DataGridView1.Columns(0).Name = "Product ID"
        DataGridView1.Columns(1).Name = "Product Name"
        DataGridView1.Columns(2).Name = "Product_Price"

        Dim row1 As String() = New String() {"1", "Product 1", "1000"}

        Dim row2 As String() = New String() {"2", "Product 2", "2000"}

        Dim row3 As String() = New String() {"3", "Product 3", "3000"}

        Dim row4 As String() = New String() {"4", "Product 4", "4000"}

        DataGridView1.Rows.Add(row1)
        DataGridView1.Rows.Add(row2)
        DataGridView1.Rows.Add(row3)
        DataGridView1.Rows.Add(row4)

        Dim column As System.Windows.Forms.DataGridViewComboBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        column.HeaderText = "Select Data"
        column.Name = "cmb"
        column.MaxDropDownItems = 4
        column.Items.Add("True")
        column.Items.Add("False")
        DataGridView1.Columns.Add(column)

    End Sub

    ''' <summary>
    ''' Only a column whose header text is exactly "CompanyName" is checked; cancelling keeps focus
    ''' in the cell until a non-empty value is entered.
    ''' </summary>
    Private Sub dataGridView1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        Dim headerText As String = DataGridView1.Columns(e.ColumnIndex).HeaderText

        ' Check column and return if we are in other column.
        If Not headerText.Equals("CompanyName") Then Return

        ' Confirm that the cell is not empty.
        If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
            DataGridView1.Rows(e.RowIndex).ErrorText = "Company Name must not be empty"
            e.Cancel = True

        End If

    End Sub

    Private Sub DgvListado_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        ' The DropDown style lets the user type, and SuggestAppend completes the text from the
        ' column's own items.
        If (TypeOf (e.Control) Is DataGridViewComboBoxEditingControl) Then
            CType(e.Control, ComboBox).DropDownStyle = ComboBoxStyle.DropDown
            CType(e.Control, ComboBox).AutoCompleteSource = AutoCompleteSource.ListItems
            CType(e.Control, ComboBox).AutoCompleteMode = AutoCompleteMode.SuggestAppend
        End If
    End Sub


End Class
