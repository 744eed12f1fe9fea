' Stand-in for the ComponentOne preview document (C1.C1Preview) and preview control
' (C1.Win.C1Preview), which are not to be had. Not a preview renderer: a plain stand-in with the
' members Druckvorschau and its designer call, whose control draws the document's pages (header,
' the table with grid lines and its texts, footer with the page numbers filled in).
Imports System.ComponentModel

Namespace C1.C1Preview

    Public Enum AlignHorzEnum
        Near
        Center
        Far
    End Enum

    Public Class LineDef
        Public Shared ReadOnly Property [Default] As New LineDef
    End Class

    Public Class GridLinesInfo
        Public Property All As LineDef
    End Class

    Public Class Style
        Public Property Font As Font
        Public Property TextAlignHorz As AlignHorzEnum?
        Public ReadOnly Property GridLines As New GridLinesInfo
    End Class

    Public Class RenderObject
        Public ReadOnly Property Style As New Style
    End Class

    Public Class RenderText
        Inherits RenderObject
        Public Property Text As String = ""
    End Class

    Public Class TableCell
        Public Property Text As String = ""
    End Class

    ''' <summary>A table column; Width in inches, NaN until set.</summary>
    Public Class TableCol
        Public Property Width As Double = Double.NaN
        Public ReadOnly Property Style As New Style
    End Class

    Public Class TableGroup
        Friend ReadOnly First, Count As Integer
        Public ReadOnly Property Style As New Style

        Friend Sub New(ByVal first As Integer, ByVal count As Integer)
            Me.First = first
            Me.Count = count
        End Sub
    End Class

    ''' <summary>A table; Width in inches, columns without a width share what their widths leave.</summary>
    Public Class RenderTable
        Inherits RenderObject
        Public Property Width As Double
        Friend ReadOnly CellMap As New Dictionary(Of Point, TableCell)
        Friend ReadOnly ColMap As New Dictionary(Of Integer, TableCol)
        Friend ReadOnly RowGroupList As New List(Of TableGroup)
        Friend ReadOnly ColGroupList As New List(Of TableGroup)
        Friend RowCount, ColCount As Integer

        Public ReadOnly Property Cells(ByVal row As Integer, ByVal col As Integer) As TableCell
            Get
                Dim key As New Point(col, row)
                If Not CellMap.ContainsKey(key) Then CellMap(key) = New TableCell
                RowCount = Math.Max(RowCount, row + 1)
                ColCount = Math.Max(ColCount, col + 1)
                Return CellMap(key)
            End Get
        End Property

        Public ReadOnly Property Cols(ByVal index As Integer) As TableCol
            Get
                If Not ColMap.ContainsKey(index) Then ColMap(index) = New TableCol
                Return ColMap(index)
            End Get
        End Property

        Public ReadOnly Property RowGroups(ByVal first As Integer, ByVal count As Integer) As TableGroup
            Get
                Return NewGroup(RowGroupList, first, count)
            End Get
        End Property

        Public ReadOnly Property ColGroups(ByVal first As Integer, ByVal count As Integer) As TableGroup
            Get
                Return NewGroup(ColGroupList, first, count)
            End Get
        End Property

        Private Shared Function NewGroup(ByVal groups As List(Of TableGroup), ByVal first As Integer, ByVal count As Integer) As TableGroup
            groups.Add(New TableGroup(first, count))
            Return groups(groups.Count - 1)
        End Function

        Friend Function ColWidth(ByVal col As Integer) As Double
            Dim fixedSum As Double = 0, open As Integer = 0
            For c As Integer = 0 To ColCount - 1
                If ColMap.ContainsKey(c) AndAlso Not Double.IsNaN(ColMap(c).Width) Then fixedSum += ColMap(c).Width Else open += 1
            Next
            If ColMap.ContainsKey(col) AndAlso Not Double.IsNaN(ColMap(col).Width) Then Return ColMap(col).Width
            Return Math.Max(0, (Width - fixedSum) / Math.Max(1, open))
        End Function

        ' The column's own alignment first, then that of the row groups holding the row.
        Friend Function Align(ByVal row As Integer, ByVal col As Integer) As AlignHorzEnum
            If ColMap.ContainsKey(col) AndAlso ColMap(col).Style.TextAlignHorz.HasValue Then Return ColMap(col).Style.TextAlignHorz.Value
            Dim result As AlignHorzEnum = AlignHorzEnum.Near
            For Each g As TableGroup In RowGroupList
                If row >= g.First AndAlso row < g.First + g.Count AndAlso g.Style.TextAlignHorz.HasValue Then result = g.Style.TextAlignHorz.Value
            Next
            Return result
        End Function

        Friend Function CellFont(ByVal col As Integer, ByVal fallback As Font) As Font
            Dim result As Font = If(Style.Font, fallback)
            For Each g As TableGroup In ColGroupList
                If col >= g.First AndAlso col < g.First + g.Count AndAlso g.Style.Font IsNot Nothing Then result = g.Style.Font
            Next
            Return result
        End Function
    End Class

    Public Class PageSettingsInfo
        Public Property Landscape As Boolean
    End Class

    Public Class PageLayoutInfo
        Public ReadOnly Property PageSettings As New PageSettingsInfo
        Public Property PageHeader As RenderObject
        Public Property PageFooter As RenderObject
    End Class

    Public Class BodyInfo
        Public ReadOnly Property Children As New List(Of RenderObject)
    End Class

    ''' <summary>A document of letter-sized pages: the body's objects flow over the pages, under
    ''' the page header and above the page footer.</summary>
    Public Class C1PrintDocument
        Public ReadOnly Property PageLayout As New PageLayoutInfo
        Public ReadOnly Property Body As New BodyInfo
        Private Const Margin As Double = 0.75, LineHeight As Double = 0.2
        Private Shared ReadOnly BaseFont As New Font("Tahoma", 8)

        Public Sub Clear()
            Body.Children.Clear()
        End Sub

        ''' <summary>The page size in inches.</summary>
        Friend ReadOnly Property PageSize As SizeF
            Get
                Return If(PageLayout.PageSettings.Landscape, New SizeF(11, 8.5F), New SizeF(8.5F, 11))
            End Get
        End Property

        ' Every body line: a RenderText or one row of a RenderTable.
        Private Function Lines() As List(Of KeyValuePair(Of RenderObject, Integer))
            ' Each RenderText counts as one body line however many lines its text holds, and each
            ' table row as one line of fixed LineHeight, so pages are filled by counting entries
            ' rather than by measuring content as ComponentOne's document does; long text is
            ' neither wrapped nor carried to the next page.
            Dim result As New List(Of KeyValuePair(Of RenderObject, Integer))
            For Each child As RenderObject In Body.Children
                Dim table As RenderTable = TryCast(child, RenderTable)
                For r As Integer = 0 To If(table Is Nothing, 0, table.RowCount - 1)
                    result.Add(New KeyValuePair(Of RenderObject, Integer)(child, r))
                Next
            Next
            Return result
        End Function

        Private Function TextLines(ByVal obj As RenderObject) As Integer
            Dim text As RenderText = TryCast(obj, RenderText)
            Return If(text Is Nothing, 0, text.Text.Split(ControlChars.Cr).Length)
        End Function

        Private Function LinesPerPage() As Integer
            Dim room As Double = PageSize.Height - 2 * Margin - (TextLines(PageLayout.PageHeader) + TextLines(PageLayout.PageFooter)) * LineHeight * 1.5
            Return Math.Max(1, CInt(Math.Floor(room / LineHeight)))
        End Function

        Friend ReadOnly Property PageCount As Integer
            Get
                Return Math.Max(1, CInt(Math.Ceiling(Lines().Count / LinesPerPage())))
            End Get
        End Property

        ''' <summary>Draws page (from 0) with its top left corner at origin, at pixelsPerInch.</summary>
        Friend Sub DrawPage(ByVal g As Graphics, ByVal page As Integer, ByVal origin As Point, ByVal pixelsPerInch As Double)
            Dim px = Function(inches As Double) CInt(inches * pixelsPerInch)
            Dim scaled = Function(f As Font) New Font(f.FontFamily, CSng(f.SizeInPoints * pixelsPerInch / 96), f.Style)
            Dim pageRect As New Rectangle(origin.X, origin.Y, px(PageSize.Width), px(PageSize.Height))
            g.FillRectangle(Brushes.White, pageRect)
            g.DrawRectangle(Pens.Gray, pageRect)
            Dim left As Integer = origin.X + px(Margin), width As Integer = px(PageSize.Width - 2 * Margin)
            Dim y As Integer = origin.Y + px(Margin)
            Dim header As RenderText = TryCast(PageLayout.PageHeader, RenderText)
            If header IsNot Nothing Then
                g.DrawString(header.Text.Replace(vbCr, vbLf), scaled(If(header.Style.Font, BaseFont)), Brushes.Black, left, y)
                y += px(TextLines(header) * LineHeight * 1.5)
            End If
            Dim all As List(Of KeyValuePair(Of RenderObject, Integer)) = Lines()
            Dim perPage As Integer = LinesPerPage()
            For i As Integer = page * perPage To Math.Min(all.Count, (page + 1) * perPage) - 1
                Dim table As RenderTable = TryCast(all(i).Key, RenderTable)
                ' Every row is one LineHeight (0.2 inch) tall, and cell text is drawn on a single
                ' line ending in an ellipsis, whereas ComponentOne's tables grow their rows to fit
                ' wrapped cell text.
                Dim h As Integer = px(LineHeight)
                If table Is Nothing Then
                    g.DrawString(DirectCast(all(i).Key, RenderText).Text, scaled(If(all(i).Key.Style.Font, BaseFont)), Brushes.Black, left, y)
                Else
                    Dim x As Integer = left
                    For c As Integer = 0 To table.ColCount - 1
                        Dim w As Integer = px(table.ColWidth(c))
                        If w <= 0 Then Continue For
                        Dim cell As New Rectangle(x, y, w, h)
                        ' Any LineDef that is set draws the same thin black cell border; the color
                        ' and width that ComponentOne's LineDef carries play no part here, and no
                        ' other grid-line setting is read.
                        If table.Style.GridLines.All IsNot Nothing Then g.DrawRectangle(Pens.Black, cell)
                        Dim key As New Point(c, all(i).Value)
                        If table.CellMap.ContainsKey(key) Then
                            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
                            Select Case table.Align(all(i).Value, c)
                                Case AlignHorzEnum.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                                Case AlignHorzEnum.Far : flags = flags Or TextFormatFlags.Right
                            End Select
                            TextRenderer.DrawText(g, table.CellMap(key).Text, scaled(table.CellFont(c, BaseFont)), Rectangle.Inflate(cell, -2, 0), Color.Black, flags)
                        End If
                        x += w
                    Next
                End If
                y += h
            Next
            Dim footer As RenderText = TryCast(PageLayout.PageFooter, RenderText)
            If footer IsNot Nothing Then
                Dim text As String = footer.Text.Replace("[pageNo]", CStr(page + 1)).Replace("[PageCount]", CStr(PageCount)).Replace(vbCr, vbLf)
                Dim footerTop As Integer = origin.Y + px(PageSize.Height - Margin - TextLines(footer) * LineHeight * 1.5)
                g.DrawString(text, scaled(If(footer.Style.Font, BaseFont)), Brushes.Black, left, footerTop)
            End If
        End Sub
    End Class
End Namespace

Namespace C1.Win.C1Preview

    <Flags()> Public Enum C1PreviewActionFlags
        None = 0
    End Enum

    <Flags()> Public Enum ShowRulersFlags
        None = 0
    End Enum

    Public Class ExporterOptions
        ''' <summary>
        ''' All five arguments are ignored, so export options set through this stub have no effect.
        ''' </summary>
        Public Sub New(ByVal providerName As String, ByVal optionsForm As String, ByVal a As Boolean, ByVal b As Boolean, ByVal c As Boolean)
        End Sub
    End Class

    Public Class ExportOptionsInfo
        Public Property Content As ExporterOptions()
    End Class

    ''' <summary>The pane that draws the document's pages one below the other.</summary>
    Public Class C1PreviewPane
        Inherits Control
        Implements ISupportInitialize

        Private _document As C1.C1Preview.C1PrintDocument
        Private _zoom As Double = 1
        Public ReadOnly Property ExportOptions As New ExportOptionsInfo
        Public Property IntegrateExternalTools As Boolean
        Public Property ShowRulers As ShowRulersFlags
        Public ReadOnly Property ToolTip As New ToolTip
        Private Const Gap As Integer = 10

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.AppWorkspace
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Document As C1.C1Preview.C1PrintDocument
            Get
                Return _document
            End Get
            Set(ByVal value As C1.C1Preview.C1PrintDocument)
                _document = value
                Relayout()
            End Set
        End Property

        Public Property ZoomFactor As Double
            Get
                Return _zoom
            End Get
            Set(ByVal value As Double)
                _zoom = value
                Relayout()
            End Set
        End Property

        Private Sub Relayout()
            If _document IsNot Nothing Then
                Dim page As SizeF = _document.PageSize
                Size = New Size(CInt(page.Width * 96 * _zoom) + 2 * Gap, _document.PageCount * (CInt(page.Height * 96 * _zoom) + Gap) + Gap)
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _document Is Nothing Then Return
            Dim pageHeight As Integer = CInt(_document.PageSize.Height * 96 * _zoom)
            For p As Integer = 0 To _document.PageCount - 1
                _document.DrawPage(e.Graphics, p, New Point(Gap, Gap + p * (pageHeight + Gap)), 96 * _zoom)
            Next
        End Sub
    End Class

    Public Class ThumbnailView
        Inherits ListView
        Public Property ThumbnailSize As Size
        Public Property UseImageAsThumbnail As Boolean
    End Class

    Public Class FileToolBar
        Public ReadOnly Property PageSetup As New ToolStripButton
        Public ReadOnly Property Print As New ToolStripButton
        Public ReadOnly Property Save As New ToolStripButton
    End Class

    Public Class TextToolBar
        Public ReadOnly Property Find As New ToolStripButton
        Public ReadOnly Property SelectText As New ToolStripButton
    End Class

    Public Class ZoomToolBar
        Public ReadOnly Property ZoomTool As New ToolStripSplitButton
        Public ReadOnly Property ZoomInTool As New ToolStripMenuItem
        Public ReadOnly Property ZoomOutTool As New ToolStripMenuItem
    End Class

    Public Class ToolBarsInfo
        Public ReadOnly Property File As New FileToolBar
        Public ReadOnly Property Text As New TextToolBar
        Public ReadOnly Property Zoom As New ZoomToolBar
    End Class

    ''' <summary>Shows its document's pages in a scrolling pane.</summary>
    Public Class C1PrintPreviewControl
        Inherits Panel

        ''' <summary>
        ''' Only PreviewPane is added to Controls; the outline, search panel, thumbnail view and
        ''' toolbar buttons exist as objects but are never shown, and AvailablePreviewActions,
        ''' NavigationPanelVisible and StatusBarVisible below are only stored, unlike ComponentOne's
        ''' control, which builds its navigation panel, toolbars and status bar from such settings.
        ''' </summary>
        Public ReadOnly Property PreviewPane As New C1PreviewPane
        Public ReadOnly Property PreviewOutlineView As New TreeView
        Public ReadOnly Property PreviewTextSearchPanel As New Panel
        Public ReadOnly Property PreviewThumbnailView As New ThumbnailView
        Public ReadOnly Property ToolBars As New ToolBarsInfo
        Public Property AvailablePreviewActions As C1PreviewActionFlags
        Public Property NavigationPanelVisible As Boolean
        Public Property StatusBarVisible As Boolean

        Public Sub New()
            AutoScroll = True
            BackColor = SystemColors.AppWorkspace
            Controls.Add(PreviewPane)
        End Sub

        Public Property Document As C1.C1Preview.C1PrintDocument
            Get
                Return PreviewPane.Document
            End Get
            Set(ByVal value As C1.C1Preview.C1PrintDocument)
                PreviewPane.Document = value
            End Set
        End Property
    End Class
End Namespace
