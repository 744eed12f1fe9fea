' Stand-in for the ComponentOne grid control C1.Win.C1FlexGrid.C1FlexGrid, which is not to be had.
' A working grid control with only the members this program calls: cells with styles and formats,
' editing through KeyPressEdit, comma-separated text and .xls files (.xls through NPOI), images of
' cell ranges and printing through System.Drawing.Printing.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports NPOI.HSSF.UserModel

Namespace C1.Win.C1FlexGrid

    ''' <summary>
    ''' Each row keeps its cell values and styles in arrays that follow the column count, and the
    ''' grid draws, prints and saves those cells itself; TextAlignEnum here has only two members,
    ''' while the real enum also has left, general, top and bottom alignments.
    ''' </summary>
    Public Enum TextAlignEnum
        CenterCenter
        RightCenter
    End Enum

    Public Enum AllowSortingEnum
        None
    End Enum

    Public Enum KeyActionEnum
        None
        MoveAcross
    End Enum

    Public Enum FileFormatEnum
        TextComma
        Excel
    End Enum

    <Flags()> Public Enum FileFlags
        None = 0
        AsDisplayed = 4
    End Enum

    <Flags()> Public Enum PrintGridFlags
        None = 0
        ShowPreviewDialog = 4
    End Enum

    Public Class CellStyle
        Public Property Font As Font
        Public Property Format As String = ""
        Public Property DataType As Type
        Public Property TextAlign As TextAlignEnum?
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class CellStyleCollection
        Private ReadOnly _styles As New Dictionary(Of String, CellStyle)
        Public ReadOnly Property Focus As New CellStyle With {.BackColor = Color.White}

        Public Function Add(ByVal name As String) As CellStyle
            Dim s As New CellStyle
            _styles(name) = s
            Return s
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As CellStyle
            Get
                Return _styles(name)
            End Get
        End Property
    End Class

    Public Class CellRange
        Private ReadOnly _grid As C1FlexGrid
        Public ReadOnly r1, c1, r2, c2 As Integer

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            _grid = grid : Me.r1 = r1 : Me.c1 = c1 : Me.r2 = r2 : Me.c2 = c2
        End Sub

        Public Property Style As CellStyle
            Get
                Return _grid.StyleAt(r1, c1)
            End Get
            Set(ByVal value As CellStyle)
                For r As Integer = r1 To r2
                    For c As Integer = c1 To c2
                        _grid.Rows(r).Styles(c) = value
                    Next
                Next
                _grid.Invalidate()
            End Set
        End Property
    End Class

    Public Class RangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property OldRange As CellRange
        Public ReadOnly Property NewRange As CellRange

        Public Sub New(ByVal oldRange As CellRange, ByVal newRange As CellRange)
            Me.OldRange = oldRange
            Me.NewRange = newRange
        End Sub
    End Class

    Public Class KeyPressEditEventArgs
        Inherits KeyPressEventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer

        Public Sub New(ByVal row As Integer, ByVal col As Integer, ByVal keyChar As Char)
            MyBase.New(keyChar)
            Me.Row = row
            Me.Col = col
        End Sub
    End Class

    Public Delegate Sub KeyPressEditEventHandler(ByVal sender As Object, ByVal e As KeyPressEditEventArgs)
    Public Delegate Sub RangeEventHandler(ByVal sender As Object, ByVal e As RangeEventArgs)

    Public Class Row
        Private ReadOnly _grid As C1FlexGrid
        Private _height As Integer = -1
        Friend Data As Object()
        Friend Styles As CellStyle()
        Public Property TextAlign As TextAlignEnum?
        Public Property UserData As Object

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal cols As Integer)
            _grid = grid
            ReDim Data(cols - 1)
            ReDim Styles(cols - 1)
        End Sub

        ''' <summary>The row's height in pixels as set: -1 for the default height, 0 hides the row.</summary>
        Public Property Height As Integer
            Get
                Return _height
            End Get
            Set(ByVal value As Integer)
                _height = value
                _grid.LayoutChanged()
            End Set
        End Property

        ''' <summary>The height the row is drawn with: the default size where Height is -1.</summary>
        Friend ReadOnly Property HeightDisplay As Integer
            Get
                Return If(_height < 0, _grid.Rows.DefaultSize, _height)
            End Get
        End Property
    End Class

    Public Class Column
        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _index As Integer
        Private _width As Integer = 75
        Public Property UserData As Object
        Friend Style As CellStyle

        Friend Sub New(ByVal grid As C1FlexGrid, ByVal index As Integer)
            _grid = grid
            _index = index
        End Sub

        ''' <summary>The column's width in pixels; 0 hides the column.</summary>
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                _grid.LayoutChanged()
            End Set
        End Property

        ''' <summary>The text of row 0 in this column.</summary>
        Public Property Caption As String
            Get
                Return _grid.CellText(0, _index)
            End Get
            Set(ByVal value As String)
                _grid(0, _index) = value
            End Set
        End Property
    End Class

    ''' <summary>What rows and columns share: the list, indexing, the count and the fixed count.</summary>
    Public MustInherit Class GridVectorCollection(Of T)
        Protected ReadOnly _grid As C1FlexGrid
        Friend ReadOnly List As New List(Of T)
        Private _fixed As Integer = 1

        Friend Sub New(ByVal grid As C1FlexGrid)
            _grid = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return List(index)
            End Get
        End Property

        Protected MustOverride Function NewItem() As T

        Public Overridable Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(ByVal value As Integer)
                If value < List.Count Then List.RemoveRange(value, List.Count - value)
                While List.Count < value
                    List.Add(NewItem())
                End While
                _grid.LayoutChanged()
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(ByVal value As Integer)
                _fixed = value
                _grid.LayoutChanged()
            End Set
        End Property
    End Class

    Public Class RowCollection
        Inherits GridVectorCollection(Of Row)
        Private _defaultSize As Integer = 18

        Friend Sub New(ByVal grid As C1FlexGrid)
            MyBase.New(grid)
        End Sub

        Protected Overrides Function NewItem() As Row
            Return New Row(_grid, _grid.Cols.Count)
        End Function

        Public Property DefaultSize As Integer
            Get
                Return _defaultSize
            End Get
            Set(ByVal value As Integer)
                _defaultSize = value
                _grid.LayoutChanged()
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Inherits GridVectorCollection(Of Column)

        Friend Sub New(ByVal grid As C1FlexGrid)
            MyBase.New(grid)
        End Sub

        Protected Overrides Function NewItem() As Column
            Return New Column(_grid, List.Count)
        End Function

        ''' <summary>Every row's cells follow the column count.</summary>
        Public Overrides Property Count As Integer
            Get
                Return MyBase.Count
            End Get
            Set(ByVal value As Integer)
                MyBase.Count = value
                For Each r As Row In _grid.Rows.List
                    ReDim Preserve r.Data(value - 1)
                    ReDim Preserve r.Styles(value - 1)
                Next
            End Set
        End Property
    End Class

    ''' <summary>The grid's print settings: a document that prints the shown rows and columns as a
    ''' table over as many pages as it needs, with a header and a footer on each page.</summary>
    Public Class GridPrinter
        Private ReadOnly _grid As C1FlexGrid
        Public ReadOnly Property PrintDocument As New PrintDocument
        Public ReadOnly Property PrintPreviewDialog As New PrintPreviewDialog
        Public Property HeaderFont As Font = New Font("Tahoma", 10, FontStyle.Bold)
        Friend Header, Footer As String
        Private _pages As List(Of Integer())
        Private _page As Integer

        Friend Sub New(ByVal grid As C1FlexGrid)
            _grid = grid
            AddHandler PrintDocument.BeginPrint, AddressOf BeginPrint
            AddHandler PrintDocument.PrintPage, AddressOf PrintPage
        End Sub

        ' Splits the shown scrollable rows and columns into chunks that fit the page; each page
        ' repeats the fixed rows and columns.
        Private Sub BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
            Dim bounds As Rectangle = PrintDocument.DefaultPageSettings.Bounds
            Dim m As Margins = PrintDocument.DefaultPageSettings.Margins
            Dim width As Integer = bounds.Width - m.Left - m.Right
            Dim height As Integer = bounds.Height - m.Top - m.Bottom - 2 * HeaderFont.Height - 4 * _grid.Font.Height
            Dim rowChunks As List(Of Integer()) = Chunks(_grid.Rows.Fixed, _grid.Rows.Count, height - _grid.FixedSize(True), True)
            Dim colChunks As List(Of Integer()) = Chunks(_grid.Cols.Fixed, _grid.Cols.Count, width - _grid.FixedSize(False), False)
            _pages = New List(Of Integer())
            For Each cc As Integer() In colChunks
                For Each rc As Integer() In rowChunks
                    _pages.Add(New Integer() {rc(0), rc(1), cc(0), cc(1)})
                Next
            Next
            _page = 0
        End Sub

        Private Function Chunks(ByVal first As Integer, ByVal count As Integer, ByVal room As Integer, ByVal rows As Boolean) As List(Of Integer())
            Dim result As New List(Of Integer())
            Dim start As Integer = first, used As Integer = 0
            For i As Integer = first To count - 1
                Dim size As Integer = If(rows, _grid.Rows(i).HeightDisplay, _grid.Cols(i).Width)
                If used > 0 AndAlso used + size > room Then
                    result.Add(New Integer() {start, i - 1})
                    start = i
                    used = 0
                End If
                used += size
            Next
            If count > first Then result.Add(New Integer() {start, count - 1})
            If result.Count = 0 Then result.Add(New Integer() {first, first - 1})
            Return result
        End Function

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            Dim p As Integer() = _pages(_page)
            Dim area As Rectangle = e.MarginBounds
            Dim y As Integer = area.Top
            e.Graphics.DrawString(Header, HeaderFont, Brushes.Black, area.Left, y)
            y += 2 * HeaderFont.Height
            Dim rowList As List(Of Integer) = _grid.Shown(0, _grid.Rows.Fixed - 1, True)
            rowList.AddRange(_grid.Shown(p(0), p(1), True))
            Dim colList As List(Of Integer) = _grid.Shown(0, _grid.Cols.Fixed - 1, False)
            colList.AddRange(_grid.Shown(p(2), p(3), False))
            _grid.DrawCells(e.Graphics, rowList, colList, area.Left, y, False)
            Dim footerSize As SizeF = e.Graphics.MeasureString(Footer, _grid.Font)
            e.Graphics.DrawString(Footer, _grid.Font, Brushes.Black, area.Left, area.Bottom - footerSize.Height)
            _page += 1
            e.HasMorePages = _page < _pages.Count
        End Sub
    End Class

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As ColumnCollection
        Public ReadOnly Property Styles As New CellStyleCollection
        ''' <summary>
        ''' Only stored here, so setting it defines no styles, unlike the real grid, where this
        ''' string sets up the named styles.
        ''' </summary>
        Public Property StyleInfo As String
        Public Property AllowEditing As Boolean = True
        Public Property AllowSorting As AllowSortingEnum
        Public Property KeyActionEnter As KeyActionEnum
        Public Property KeyActionTab As KeyActionEnum

        Public Event KeyPressEdit As KeyPressEditEventHandler
        Public Event LeaveCell As EventHandler
        Public Event AfterRowColChange As RangeEventHandler

        Private _printer As GridPrinter
        Private _row As Integer = 1, _col As Integer = 1
        Private _topRow, _leftCol As Integer
        Private _editText As String
        Private ReadOnly _vScroll As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
        Private ReadOnly _hScroll As New HScrollBar With {.Dock = DockStyle.Bottom, .Visible = False}

        Public Sub New()
            Rows = New RowCollection(Me)
            Cols = New ColumnCollection(Me)
            Cols.Count = 10
            Rows.Count = 50
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            Controls.Add(_vScroll)
            Controls.Add(_hScroll)
            AddHandler _vScroll.ValueChanged, AddressOf Scrolled
            AddHandler _hScroll.ValueChanged, AddressOf Scrolled
        End Sub

        Private Sub Scrolled(ByVal sender As Object, ByVal e As EventArgs)
            _topRow = _vScroll.Value
            _leftCol = _hScroll.Value
            Invalidate()
        End Sub

        Public ReadOnly Property PrintParameters As GridPrinter
            Get
                If _printer Is Nothing Then _printer = New GridPrinter(Me)
                Return _printer
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Its first two comma-separated numbers are the column count and the fixed-column
        ''' count; after "Columns:" each tab-separated N{Style:"...";} gives column N the DataType
        ''' and Format named in its style.</summary>
        Public Property ColumnInfo As String
            Get
                ' Gives only the column count and the fixed count here, while the real grid also
                ' writes each column's settings after "Columns:".
                Return Cols.Count & "," & Cols.Fixed
            End Get
            Set(ByVal value As String)
                Dim parts As String() = value.Split(","c)
                Cols.Count = CInt(parts(0))
                Cols.Fixed = CInt(parts(1))
                Dim start As Integer = value.IndexOf("Columns:")
                If start < 0 Then Return
                For Each entry As String In value.Substring(start + "Columns:".Length).Split(ControlChars.Tab)
                    Dim brace As Integer = entry.IndexOf("{"c)
                    Dim styleStart As Integer = entry.IndexOf("Style:""")
                    If brace < 0 OrElse styleStart < 0 Then Continue For
                    Dim style As New CellStyle
                    ' Only DataType and Format are taken from the style here; any other setting in
                    ' the entry, such as a width, is ignored, whereas the real grid applies the
                    ' column settings it reads from this string.
                    For Each pair As String In entry.Substring(styleStart + "Style:""".Length).Split(""""c)(0).Split(";"c)
                        Dim keyValue As String() = pair.Split(":"c)
                        If keyValue(0) = "DataType" Then style.DataType = Type.GetType(keyValue(1))
                        If keyValue(0) = "Format" Then style.Format = keyValue(1)
                    Next
                    Cols(CInt(entry.Substring(0, brace))).Style = style
                Next
            End Set
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property Col As Integer
            Get
                Return _col
            End Get
        End Property

        ''' <summary>A set value is converted to the DataType of the cell's style in the current
        ''' culture; a value that does not convert leaves the cell as it was. Nothing or ""
        ''' empties the cell.</summary>
        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Return Rows(row).Data(col)
            End Get
            Set(ByVal value As Object)
                Dim style As CellStyle = StyleAt(row, col)
                If value Is Nothing OrElse value Is DBNull.Value OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                    value = Nothing
                ElseIf style IsNot Nothing AndAlso style.DataType IsNot Nothing Then
                    Try
                        value = Convert.ChangeType(value, style.DataType, CultureInfo.CurrentCulture)
                    Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                        Return
                    End Try
                End If
                Rows(row).Data(col) = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The cell's own style; a cell of a scrollable row without one takes its
        ''' column's.</summary>
        Friend Function StyleAt(ByVal row As Integer, ByVal col As Integer) As CellStyle
            If Rows(row).Styles(col) Is Nothing AndAlso row >= Rows.Fixed Then Return Cols(col).Style
            Return Rows(row).Styles(col)
        End Function

        ''' <summary>The cell's value as shown: formatted with its style's Format in the current
        ''' culture.</summary>
        Friend Function CellText(ByVal row As Integer, ByVal col As Integer) As String
            Dim value As Object = Rows(row).Data(col)
            Dim style As CellStyle = StyleAt(row, col)
            If value Is Nothing Then Return ""
            If style IsNot Nothing AndAlso style.Format <> "" AndAlso TypeOf value Is IFormattable Then
                Return DirectCast(value, IFormattable).ToString(style.Format, CultureInfo.CurrentCulture)
            End If
            Return Convert.ToString(value, CultureInfo.CurrentCulture)
        End Function

        Public Function GetCellRange(ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer) As CellRange
            Return New CellRange(Me, r1, c1, r2, c2)
        End Function

        ''' <summary>Makes (r1, c1) the current cell.</summary>
        Public Overloads Sub [Select](ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            ' r2 and c2 are ignored here, so no range gets selected, while the real grid selects
            ' the whole block from (r1, c1) to (r2, c2).
            SetCurrent(r1, c1)
        End Sub

        Private Sub SetCurrent(ByVal row As Integer, ByVal col As Integer)
            CommitEdit()
            If row = _row AndAlso col = _col Then Return
            Dim oldRange As CellRange = GetCellRange(_row, _col, _row, _col)
            RaiseEvent LeaveCell(Me, EventArgs.Empty)
            _row = row
            _col = col
            ScrollIntoView()
            Invalidate()
            RaiseEvent AfterRowColChange(Me, New RangeEventArgs(oldRange, GetCellRange(row, col, row, col)))
        End Sub

        ''' <summary>Stores the edited text through the cell's conversion; text that does not
        ''' convert is refused and the old value stays.</summary>
        Private Sub CommitEdit()
            If _editText Is Nothing Then Return
            Dim text As String = _editText
            _editText = Nothing
            Me(_row, _col) = text
            Invalidate()
        End Sub

        Private Function Editable() As Boolean
            Return AllowEditing AndAlso _row >= Rows.Fixed AndAlso _col >= Cols.Fixed AndAlso _row < Rows.Count AndAlso _col < Cols.Count
        End Function

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Enter, Keys.Escape
                    Return True
                Case Keys.Tab
                    Return KeyActionTab = KeyActionEnum.MoveAcross
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Select Case e.KeyCode
                Case Keys.Left : MoveBy(0, -1)
                Case Keys.Right : MoveBy(0, 1)
                Case Keys.Up : MoveBy(-1, 0)
                Case Keys.Down : MoveBy(1, 0)
                Case Keys.Escape : _editText = Nothing : Invalidate()
                Case Keys.Enter
                    CommitEdit()
                    If KeyActionEnter = KeyActionEnum.MoveAcross Then MoveAcross()
                Case Keys.Tab
                    CommitEdit()
                    If KeyActionTab = KeyActionEnum.MoveAcross Then MoveAcross()
                Case Else
                    Return
            End Select
            e.Handled = True
        End Sub

        ''' <summary>A typed character first raises KeyPressEdit; Handled drops it, and a changed
        ''' KeyChar is what arrives. The first character starts editing the current cell.</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Not Editable() Then Return
            If Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> ChrW(8) Then Return
            Dim args As New KeyPressEditEventArgs(_row, _col, e.KeyChar)
            RaiseEvent KeyPressEdit(Me, args)
            e.Handled = True
            If args.Handled OrElse args.KeyChar = ChrW(0) Then Return
            If args.KeyChar = ChrW(8) Then
                If _editText <> "" Then _editText = _editText.Substring(0, _editText.Length - 1)
            Else
                _editText &= args.KeyChar
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            CommitEdit()
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Private Sub MoveBy(ByVal dr As Integer, ByVal dc As Integer)
            Dim r As Integer = NextShown(_row, dr, Rows.Fixed, Rows.Count, True)
            Dim c As Integer = NextShown(_col, dc, Cols.Fixed, Cols.Count, False)
            SetCurrent(r, c)
        End Sub

        ' Moves to the next shown column, or to the first shown column of the next shown row.
        Private Sub MoveAcross()
            Dim c As Integer = NextShown(_col, 1, Cols.Fixed, Cols.Count, False)
            If c <> _col Then
                SetCurrent(_row, c)
                Return
            End If
            Dim r As Integer = NextShown(_row, 1, Rows.Fixed, Rows.Count, True)
            Dim first As List(Of Integer) = Shown(Cols.Fixed, Cols.Count - 1, False)
            If r <> _row AndAlso first.Count > 0 Then SetCurrent(r, first(0))
        End Sub

        Private Function NextShown(ByVal from As Integer, ByVal delta As Integer, ByVal first As Integer, ByVal count As Integer, ByVal rows As Boolean) As Integer
            If delta = 0 Then Return from
            Dim i As Integer = from + delta
            While i >= first AndAlso i < count
                If If(rows, Me.Rows(i).HeightDisplay, Cols(i).Width) > 0 Then Return i
                i += delta
            End While
            Return from
        End Function

        ''' <summary>The indices from first to last whose row or column is not hidden.</summary>
        Friend Function Shown(ByVal first As Integer, ByVal last As Integer, ByVal rows As Boolean) As List(Of Integer)
            Dim result As New List(Of Integer)
            For i As Integer = first To last
                If If(rows, Me.Rows(i).HeightDisplay, Cols(i).Width) > 0 Then result.Add(i)
            Next
            Return result
        End Function

        Friend Function FixedSize(ByVal rows As Boolean) As Integer
            Dim size As Integer = 0
            For Each i As Integer In Shown(0, Math.Min(If(rows, Me.Rows.Fixed, Cols.Fixed), If(rows, Me.Rows.Count, Cols.Count)) - 1, rows)
                size += If(rows, Me.Rows(i).HeightDisplay, Cols(i).Width)
            Next
            Return size
        End Function

        ' The rows or columns on screen: the fixed ones, then the scrollable ones from the scroll
        ' position on, as far as the client area reaches.
        Private Function OnScreen(ByVal rows As Boolean) As List(Of Integer)
            Dim fixedCount As Integer = If(rows, Me.Rows.Fixed, Cols.Fixed)
            Dim count As Integer = If(rows, Me.Rows.Count, Cols.Count)
            Dim room As Integer = ClientRoom(rows)
            Dim result As List(Of Integer) = Shown(0, Math.Min(fixedCount, count) - 1, rows)
            Dim used As Integer = FixedSize(rows)
            For i As Integer = fixedCount + If(rows, _topRow, _leftCol) To count - 1
                If used >= room Then Exit For
                Dim size As Integer = If(rows, Me.Rows(i).HeightDisplay, Cols(i).Width)
                If size > 0 Then
                    result.Add(i)
                    used += size
                End If
            Next
            Return result
        End Function

        ' The client area less the scroll bar that covers it.
        Private Function ClientRoom(ByVal rows As Boolean) As Integer
            If rows Then Return ClientSize.Height - If(_hScroll.Visible, _hScroll.Height, 0)
            Return ClientSize.Width - If(_vScroll.Visible, _vScroll.Width, 0)
        End Function

        Private Sub ScrollIntoView()
            ScrollTo(True, _row, _topRow)
            ScrollTo(False, _col, _leftCol)
            LayoutChanged()
        End Sub

        ' Moves the scroll position (counted in scrollable rows or columns) until the index is
        ' fully on screen.
        Private Sub ScrollTo(ByVal rows As Boolean, ByVal index As Integer, ByRef offset As Integer)
            Dim fixedCount As Integer = If(rows, Me.Rows.Fixed, Cols.Fixed)
            If index < fixedCount OrElse index >= If(rows, Me.Rows.Count, Cols.Count) Then Return
            If index - fixedCount < offset Then offset = index - fixedCount
            While Not OnScreenFully(rows, index) AndAlso offset < index - fixedCount
                offset += 1
            End While
        End Sub

        Private Function OnScreenFully(ByVal rows As Boolean, ByVal index As Integer) As Boolean
            Dim used As Integer = 0
            For Each i As Integer In OnScreen(rows)
                used += If(rows, Me.Rows(i).HeightDisplay, Cols(i).Width)
                If i = index Then Return used <= ClientRoom(rows)
            Next
            Return False
        End Function

        ''' <summary>Keeps the scroll bars in step with the grid's size.</summary>
        Friend Sub LayoutChanged()
            If Rows Is Nothing OrElse Cols Is Nothing Then Return
            SetScrollBar(_vScroll, Rows.Count - Rows.Fixed, _topRow, TotalSize(True) > ClientSize.Height)
            SetScrollBar(_hScroll, Cols.Count - Cols.Fixed, _leftCol, TotalSize(False) > ClientSize.Width)
            _topRow = _vScroll.Value
            _leftCol = _hScroll.Value
            Invalidate()
        End Sub

        Private Shared Sub SetScrollBar(ByVal bar As ScrollBar, ByVal count As Integer, ByVal position As Integer, ByVal needed As Boolean)
            bar.Visible = needed
            bar.Maximum = Math.Max(0, count - 1)
            bar.Value = If(needed, Math.Min(Math.Max(0, position), bar.Maximum), 0)
        End Sub

        Private Function TotalSize(ByVal rows As Boolean) As Integer
            Dim size As Integer = 0
            For i As Integer = 0 To If(rows, Me.Rows.Count, Cols.Count) - 1
                size += If(rows, Me.Rows(i).HeightDisplay, Cols(i).Width)
            Next
            Return size
        End Function

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            LayoutChanged()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If _vScroll.Visible Then _vScroll.Value = Math.Min(Math.Max(0, _vScroll.Value - Math.Sign(e.Delta) * 3), _vScroll.Maximum)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim r As Integer = Hit(OnScreen(True), e.Y, True)
            Dim c As Integer = Hit(OnScreen(False), e.X, False)
            If r >= Rows.Fixed AndAlso c >= Cols.Fixed Then SetCurrent(r, c)
        End Sub

        Private Function Hit(ByVal indices As List(Of Integer), ByVal position As Integer, ByVal rows As Boolean) As Integer
            Dim edge As Integer = 0
            For Each i As Integer In indices
                edge += If(rows, Me.Rows(i).HeightDisplay, Cols(i).Width)
                If position < edge Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            DrawCells(e.Graphics, OnScreen(True), OnScreen(False), 0, 0, True)
        End Sub

        ''' <summary>Draws the given rows and columns as a table at (x, y); on screen the current
        ''' cell is painted with Styles.Focus.BackColor and shows the text being edited.</summary>
        Friend Sub DrawCells(ByVal g As Graphics, ByVal rowList As List(Of Integer), ByVal colList As List(Of Integer), ByVal x As Integer, ByVal y As Integer, ByVal screen As Boolean)
            Dim top As Integer = y
            For Each r As Integer In rowList
                Dim h As Integer = Rows(r).HeightDisplay
                Dim left As Integer = x
                For Each c As Integer In colList
                    Dim w As Integer = Cols(c).Width
                    Dim rect As New Rectangle(left, top, w, h)
                    Dim style As CellStyle = StyleAt(r, c)
                    Dim isFixed As Boolean = r < Rows.Fixed OrElse c < Cols.Fixed
                    Dim isCurrent As Boolean = screen AndAlso r = _row AndAlso c = _col AndAlso Not isFixed
                    Dim back As Color = If(isFixed, SystemColors.Control, If(style IsNot Nothing AndAlso Not style.BackColor.IsEmpty, style.BackColor, SystemColors.Window))
                    If isCurrent AndAlso Focused Then back = Styles.Focus.BackColor
                    Using brush As New SolidBrush(back)
                        g.FillRectangle(brush, rect)
                    End Using
                    g.DrawRectangle(SystemPens.ControlDark, rect)
                    If isCurrent Then g.DrawRectangle(Pens.Black, rect.X + 1, rect.Y + 1, rect.Width - 3, rect.Height - 3)
                    Dim text As String = If(isCurrent AndAlso _editText IsNot Nothing, _editText & "|", CellText(r, c))
                    Dim align As TextAlignEnum? = If(style IsNot Nothing AndAlso style.TextAlign.HasValue, style.TextAlign, Rows(r).TextAlign)
                    Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
                    If align = TextAlignEnum.CenterCenter Then
                        flags = flags Or TextFormatFlags.HorizontalCenter
                    ElseIf align = TextAlignEnum.RightCenter OrElse (Not align.HasValue AndAlso Not TypeOf Rows(r).Data(c) Is String AndAlso Rows(r).Data(c) IsNot Nothing) Then
                        flags = flags Or TextFormatFlags.Right
                    End If
                    Dim font As Font = If(style IsNot Nothing AndAlso style.Font IsNot Nothing, style.Font, Me.Font)
                    TextRenderer.DrawText(g, text, font, Rectangle.Inflate(rect, -2, 0), SystemColors.WindowText, flags)
                    left += w
                Next
                top += h
            Next
        End Sub

        ''' <summary>A bitmap of exactly the range drawn as the grid draws it, hidden rows and
        ''' columns left out.</summary>
        Public Function CreateImage(ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer) As Image
            Dim rowList As List(Of Integer) = Shown(r1, r2, True)
            Dim colList As List(Of Integer) = Shown(c1, c2, False)
            Dim w As Integer = 1, h As Integer = 1
            For Each c As Integer In colList
                w += Cols(c).Width
            Next
            For Each r As Integer In rowList
                h += Rows(r).HeightDisplay
            Next
            Dim bmp As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                DrawCells(g, rowList, colList, 0, 0, False)
            End Using
            Return bmp
        End Function

        Public Sub PrintGrid(ByVal docName As String, ByVal flags As PrintGridFlags, ByVal header As String, ByVal footer As String)
            ' Header and footer are drawn as plain text here, while the real grid splits them at
            ' tabs into left, center and right parts and puts in the page number for {0} and the
            ' page count for {1}.
            PrintParameters.Header = header
            PrintParameters.Footer = footer
            PrintParameters.PrintDocument.DocumentName = docName
            If (flags And PrintGridFlags.ShowPreviewDialog) <> 0 Then
                PrintParameters.PrintPreviewDialog.Document = PrintParameters.PrintDocument
                PrintParameters.PrintPreviewDialog.ShowDialog()
            Else
                PrintParameters.PrintDocument.Print()
            End If
        End Sub

        ''' <summary>TextComma writes every row, fixed ones too, as a line of the cells' shown
        ''' texts separated by commas; Excel writes an .xls sheet.</summary>
        Public Sub SaveGrid(ByVal fileName As String, ByVal format As FileFormatEnum, ByVal flags As FileFlags)
            ' flags is never read here: text output always uses CellText, the formatted shown
            ' text, as if AsDisplayed were set, whereas the real grid writes the raw values unless
            ' AsDisplayed is given.
            If format = FileFormatEnum.Excel Then
                SaveExcel(fileName, flags)
                Return
            End If
            Dim sb As New StringBuilder
            For r As Integer = 0 To Rows.Count - 1
                Dim fields As New List(Of String)
                For c As Integer = 0 To Cols.Count - 1
                    Dim text As String = CellText(r, c)
                    If text.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then text = """" & text.Replace("""", """""") & """"
                    fields.Add(text)
                Next
                sb.Append(String.Join(",", fields)).Append(ControlChars.CrLf)
            Next
            File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(False))
        End Sub

        ''' <summary>Reads a file written by SaveGrid; rows and columns follow the file.</summary>
        Public Sub LoadGrid(ByVal fileName As String, ByVal format As FileFormatEnum, ByVal flags As FileFlags)
            Dim lines As New List(Of List(Of String))
            ' format and flags are ignored here, so every file is parsed as comma-separated UTF-8
            ' text and an .xls file is not read as a workbook, unlike the real grid, which loads
            ' Excel files for FileFormatEnum.Excel.
            Dim text As String = File.ReadAllText(fileName, Encoding.UTF8)
            Dim line As New List(Of String), field As New StringBuilder, quoted As Boolean = False
            Dim i As Integer = 0
            While i < text.Length
                Dim ch As Char = text(i)
                If quoted Then
                    If ch = """"c AndAlso i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                        field.Append(ch) : i += 1
                    ElseIf ch = """"c Then
                        quoted = False
                    Else
                        field.Append(ch)
                    End If
                ElseIf ch = """"c Then
                    quoted = True
                ElseIf ch = ","c Then
                    line.Add(field.ToString()) : field.Clear()
                ElseIf ch = ControlChars.Lf Then
                    line.Add(field.ToString()) : field.Clear()
                    lines.Add(line) : line = New List(Of String)
                ElseIf ch <> ControlChars.Cr Then
                    field.Append(ch)
                End If
                i += 1
            End While
            If field.Length > 0 OrElse line.Count > 0 Then line.Add(field.ToString()) : lines.Add(line)
            Dim colCount As Integer = 0
            For Each l As List(Of String) In lines
                colCount = Math.Max(colCount, l.Count)
            Next
            Rows.Count = 0
            Cols.Count = colCount
            Rows.Count = lines.Count
            For r As Integer = 0 To lines.Count - 1
                For c As Integer = 0 To lines(r).Count - 1
                    Me(r, c) = lines(r)(c)
                Next
            Next
        End Sub

        ''' <summary>Writes an .xls with one sheet holding the cells, numbers as numbers.</summary>
        Public Sub SaveExcel(ByVal fileName As String, ByVal flags As FileFlags)
            Dim book As New HSSFWorkbook
            Dim sheet As NPOI.SS.UserModel.ISheet = book.CreateSheet("Sheet1")
            For r As Integer = 0 To Rows.Count - 1
                Dim xlRow As NPOI.SS.UserModel.IRow = sheet.CreateRow(r)
                For c As Integer = 0 To Cols.Count - 1
                    Dim value As Object = Rows(r).Data(c)
                    If value Is Nothing Then Continue For
                    If TypeOf value Is String OrElse TypeOf value Is Boolean OrElse Not IsNumeric(value) Then
                        xlRow.CreateCell(c).SetCellValue(CellText(r, c))
                    Else
                        xlRow.CreateCell(c).SetCellValue(Convert.ToDouble(value, CultureInfo.CurrentCulture))
                    End If
                Next
            Next
            Using stream As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                book.Write(stream)
            End Using
        End Sub
    End Class
End Namespace
