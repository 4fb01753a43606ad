' Stand-in for Microsoft.Office.Interop.Excel (Excel can't be had here): only the types, members and enums the
' reports call. A workbook keeps the cells it is given; Worksheet.SaveAs writes them to the path named as plain
' text, a line a row, cells tab-separated, so a report's result can be read. Formatting and the file format named are accepted and dropped.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
        xlInsideVertical = 11
        xlInsideHorizontal = 12
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
        xlDouble = -4119
    End Enum

    Public Enum XlBorderWeight
        xlThin = 2
    End Enum

    Public Enum XlFileFormat
        xlWorkbookNormal = -4143
        xlExcel8 = 56
    End Enum

    Public Enum Constants
        xlCenter = -4108
    End Enum

    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public ReadOnly Property ActiveWindow As New Window
        ''' <summary>
        ''' Quit only clears Visible here, while in Excel it ends the application instance.
        ''' </summary>
        Public Sub Quit()
            Visible = False
        End Sub
    End Class

    Public Class Window
        Public Property SplitRow As Object
        Public Property FreezePanes As Boolean
    End Class

    Public Class Workbooks
        Private ReadOnly _app As Application
        Friend Sub New(app As Application)
            _app = app
        End Sub
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Return New Workbook(_app)
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As Sheets
        Public ReadOnly Property Worksheets As Sheets
        Friend Sub New(app As Application)
            Sheets = New Sheets(New Worksheet(app, "Plan1"))
            Worksheets = Sheets
        End Sub
        ''' <summary>
        ''' Close has an empty body here and ignores SaveChanges, while in Excel it closes the
        ''' workbook and saves it first when SaveChanges is True.
        ''' </summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly _folhas As New List(Of Worksheet)
        Friend Sub New(primeira As Worksheet)
            _folhas.Add(primeira)
        End Sub
        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                If TypeOf Index Is String Then Return _folhas.First(Function(f) f.Name = CStr(Index))
                Return _folhas(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Celulas As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Public ReadOnly Property Application As Application
        Public Property Name As String
        Public ReadOnly Property Hyperlinks As Hyperlinks

        Friend Sub New(app As Application, nome As String)
            Application = app
            Name = nome
            Hyperlinks = New Hyperlinks(Me)
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, Excel.Range.MaxLinhas, Excel.Range.MaxColunas)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return Cells
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a = Excel.Range.Ler(Me, Cell1)
                If Cell2 Is Nothing Then Return a
                Dim b = Excel.Range.Ler(Me, Cell2)
                Return New Range(Me, Math.Min(a.Linha1, b.Linha1), Math.Min(a.Coluna1, b.Coluna1),
                                 Math.Max(a.Linha2, b.Linha2), Math.Max(a.Coluna2, b.Coluna2))
            End Get
        End Property

        ''' <summary>
        ''' Activate does nothing here, while in Excel it makes this sheet the active one.
        ''' </summary>
        Public Sub Activate()
        End Sub

        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing)
            Dim caminho As String = CStr(Filename)
            If IO.Path.DirectorySeparatorChar <> "\"c Then caminho = caminho.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Dim linhas = If(Celulas.Count = 0, 0, Celulas.Keys.Max(Function(k) k.Item1))
            Dim colunas = If(Celulas.Count = 0, 0, Celulas.Keys.Max(Function(k) k.Item2))
            Dim texto As New Text.StringBuilder
            For l = 1 To linhas
                Dim campos(colunas - 1) As String
                For c = 1 To colunas
                    Dim v As Object = Nothing
                    If Celulas.TryGetValue(Tuple.Create(l, c), v) Then campos(c - 1) = Convert.ToString(v)
                Next
                texto.Append(String.Join(vbTab, campos)).Append(vbLf)
            Next
            IO.File.WriteAllText(caminho, texto.ToString(), New Text.UTF8Encoding(False))
        End Sub
    End Class

    Public Class Hyperlinks
        Private ReadOnly _folha As Worksheet
        Friend Sub New(folha As Worksheet)
            _folha = folha
        End Sub
        ' The link shows its text in the anchor cell, as in Excel.
        Public Function Add(Anchor As Object, Address As String, Optional SubAddress As Object = Nothing,
                            Optional ScreenTip As Object = Nothing, Optional TextToDisplay As Object = Nothing) As Object
            DirectCast(Anchor, Range).Value = If(TextToDisplay, Address)
            ' Add returns the anchor range itself here, while Excel returns the new Hyperlink
            ' object.
            Return Anchor
        End Function
    End Class

    Public Class Range
        Friend Const MaxLinhas As Integer = 1048576
        Friend Const MaxColunas As Integer = 16384
        Private ReadOnly _folha As Worksheet
        Friend ReadOnly Linha1, Coluna1, Linha2, Coluna2 As Integer

        Friend Sub New(folha As Worksheet, l1 As Integer, c1 As Integer, l2 As Integer, c2 As Integer)
            _folha = folha
            Linha1 = l1 : Coluna1 = c1 : Linha2 = l2 : Coluna2 = c2
        End Sub

        ' A cell or range given as a Range or as an address: "C8", "A1:E1", "A:C", "1:3".
        Friend Shared Function Ler(folha As Worksheet, celula As Object) As Range
            If TypeOf celula Is Range Then Return DirectCast(celula, Range)
            Dim partes = CStr(celula).Replace("$", "").Replace(" ", "").ToUpperInvariant().Split(":"c)
            Dim l1 = 0, c1 = 0, l2 = 0, c2 = 0
            Ponto(partes(0), l1, c1)
            If partes.Length > 1 Then Ponto(partes(1), l2, c2) Else l2 = l1 : c2 = c1
            Return New Range(folha, If(l1 = 0, 1, l1), If(c1 = 0, 1, c1), If(l2 = 0, MaxLinhas, l2), If(c2 = 0, MaxColunas, c2))
        End Function

        Private Shared Sub Ponto(texto As String, ByRef linha As Integer, ByRef coluna As Integer)
            Dim i = 0
            While i < texto.Length AndAlso Char.IsLetter(texto(i))
                coluna = coluna * 26 + AscW(texto(i)) - 64
                i += 1
            End While
            If i < texto.Length Then linha = CInt(texto.Substring(i))
        End Sub

        ' Item(row, col) counts from the range's top-left cell; Item(n) alone is the n-th cell, row by row, or an address.
        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Return Celula(RowIndex, ColumnIndex)
            End Get
            Set(value As Object)
                Celula(RowIndex, ColumnIndex).Value = value
            End Set
        End Property

        Private Function Celula(RowIndex As Object, ColumnIndex As Object) As Range
            If ColumnIndex Is Nothing Then
                If TypeOf RowIndex Is String Then Return Ler(_folha, RowIndex)
                Dim n = CInt(RowIndex) - 1, largura = Coluna2 - Coluna1 + 1
                Return New Range(_folha, Linha1 + n \ largura, Coluna1 + n Mod largura, Linha1 + n \ largura, Coluna1 + n Mod largura)
            End If
            Dim l = Linha1 + CInt(RowIndex) - 1, c = Coluna1 + CInt(ColumnIndex) - 1
            Return New Range(_folha, l, c, l, c)
        End Function

        ' The top-left cell's value; setting it fills every cell of the range.
        Public Property Value As Object
            Get
                ' For a range of several cells this gives only the top-left value, while Excel
                ' returns a two-dimensional array holding all of them.
                Dim v As Object = Nothing
                _folha.Celulas.TryGetValue(Tuple.Create(Linha1, Coluna1), v)
                Return v
            End Get
            Set(value As Object)
                For l = Linha1 To Linha2
                    For c = Coluna1 To Coluna2
                        If value Is Nothing Then _folha.Celulas.Remove(Tuple.Create(l, c)) Else _folha.Celulas(Tuple.Create(l, c)) = value
                    Next
                Next
            End Set
        End Property

        ' Without a shift Excel moves the cells beside a tall range left and those under a wide one up.
        Public Function Delete(Optional Shift As Object = Nothing) As Object
            ' Shift is never read here, so the direction always follows the range's shape, while
            ' Excel moves cells the way xlShiftToLeft or xlShiftUp says when one is passed.
            Dim paraEsquerda = (Linha2 - Linha1) >= (Coluna2 - Coluna1)
            Dim movidas As New Dictionary(Of Tuple(Of Integer, Integer), Object)
            For Each par In _folha.Celulas
                Dim l = par.Key.Item1, c = par.Key.Item2
                Dim dentroLinhas = l >= Linha1 AndAlso l <= Linha2, dentroColunas = c >= Coluna1 AndAlso c <= Coluna2
                If dentroLinhas AndAlso dentroColunas Then Continue For
                If paraEsquerda AndAlso dentroLinhas AndAlso c > Coluna2 Then
                    c -= Coluna2 - Coluna1 + 1
                ElseIf Not paraEsquerda AndAlso dentroColunas AndAlso l > Linha2 Then
                    l -= Linha2 - Linha1 + 1
                End If
                movidas(Tuple.Create(l, c)) = par.Value
            Next
            _folha.Celulas.Clear()
            For Each par In movidas
                _folha.Celulas(par.Key) = par.Value
            Next
            Return True
        End Function

        Public Property NumberFormat As Object
        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object
        Public ReadOnly Property Interior As New Interior
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders

        ''' <summary>
        ''' Merge joins no cells here, while in Excel it merges the range into one cell, or each row
        ''' on its own when Across is True.
        ''' </summary>
        Public Function Merge(Optional Across As Object = Nothing) As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' AutoFit changes nothing here, while Excel resizes the columns or rows to fit their
        ''' contents.
        ''' </summary>
        Public Function AutoFit() As Object
            Return Nothing
        End Function

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(_folha, 1, Coluna1, MaxLinhas, Coluna2)
            End Get
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(_folha, Linha1, 1, Linha2, MaxColunas)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                ' Rows and Columns return the same range here, so indexing them counts single
                ' cells as Item does, while in Excel they index whole rows or columns.
                Return Me
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return Me
            End Get
        End Property
    End Class

    Public Class Interior
        Public Property ColorIndex As Object
    End Class

    Public Class Font
        Public Property Bold As Object
        Public Property ColorIndex As Object
        Public Property Size As Object
        Public Property Name As Object
    End Class

    Public Class Borders
        Private ReadOnly _bordas As New Dictionary(Of XlBordersIndex, Border)
        Default Public ReadOnly Property Item(Index As XlBordersIndex) As Border
            Get
                If Not _bordas.ContainsKey(Index) Then _bordas(Index) = New Border
                Return _bordas(Index)
            End Get
        End Property
    End Class

    Public Class Border
        Public Property LineStyle As Object
        Public Property ColorIndex As Object
        Public Property TintAndShade As Object
        Public Property Weight As Object
    End Class

End Namespace

Namespace Microsoft.Office.Core
    Friend Module CoreNamespace
    End Module
End Namespace
