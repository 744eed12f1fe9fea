' Stand-in for the ComponentOne Excel book C1.C1Excel.C1XLBook, which is not to be had.
' It reads and writes .xls files through NPOI, with only the members ExcelExport1 calls.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace C1.C1Excel

    ''' <summary>
    ''' Wraps an NPOI HSSFWorkbook so that Load, Sheets and Save read and write .xls files. Each
    ''' Sheets call builds new XLSheet, XLRowCollection and XLPrintSettings objects over the same
    ''' NPOI sheet. Their setters write straight into that sheet: the freeze pane below the given
    ''' top rows, landscape, the four margins, and the centre header and footer.
    ''' </summary>
    Public Class C1XLBook
        Private _book As New HSSFWorkbook

        Public Sub Load(ByVal fileName As String)
            Using stream As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                _book = New HSSFWorkbook(stream)
            End Using
        End Sub

        Public ReadOnly Property Sheets(ByVal index As Integer) As XLSheet
            Get
                Return New XLSheet(_book.GetSheetAt(index))
            End Get
        End Property

        Public Sub Save(ByVal fileName As String)
            Using stream As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                _book.Write(stream)
            End Using
        End Sub
    End Class

    Public Class XLSheet
        Public ReadOnly Property Rows As XLRowCollection
        Public ReadOnly Property PrintSettings As XLPrintSettings

        Friend Sub New(ByVal sheet As ISheet)
            Rows = New XLRowCollection(sheet)
            PrintSettings = New XLPrintSettings(sheet)
        End Sub
    End Class

    Public Class XLRowCollection
        Private ReadOnly _sheet As ISheet
        Private _frozen As Integer

        Friend Sub New(ByVal sheet As ISheet)
            _sheet = sheet
        End Sub

        ''' <summary>The top rows that stay in view.</summary>
        Public Property Frozen As Integer
            Get
                Return _frozen
            End Get
            Set(ByVal value As Integer)
                _frozen = value
                _sheet.CreateFreezePane(0, value)
            End Set
        End Property
    End Class

    ''' <summary>Page settings of a sheet; margins in inches.</summary>
    Public Class XLPrintSettings
        Private ReadOnly _sheet As ISheet

        Friend Sub New(ByVal sheet As ISheet)
            _sheet = sheet
        End Sub

        Public Property Landscape As Boolean
            Get
                Return _sheet.PrintSetup.Landscape
            End Get
            Set(ByVal value As Boolean)
                _sheet.PrintSetup.Landscape = value
            End Set
        End Property

        Public Property MarginTop As Double
            Get
                Return _sheet.GetMargin(MarginType.TopMargin)
            End Get
            Set(ByVal value As Double)
                _sheet.SetMargin(MarginType.TopMargin, value)
            End Set
        End Property

        Public Property MarginBottom As Double
            Get
                Return _sheet.GetMargin(MarginType.BottomMargin)
            End Get
            Set(ByVal value As Double)
                _sheet.SetMargin(MarginType.BottomMargin, value)
            End Set
        End Property

        Public Property MarginHeader As Double
            Get
                Return _sheet.PrintSetup.HeaderMargin
            End Get
            Set(ByVal value As Double)
                _sheet.PrintSetup.HeaderMargin = value
            End Set
        End Property

        Public Property MarginFooter As Double
            Get
                Return _sheet.PrintSetup.FooterMargin
            End Get
            Set(ByVal value As Double)
                _sheet.PrintSetup.FooterMargin = value
            End Set
        End Property

        Public Property Header As String
            Get
                Return _sheet.Header.Center
            End Get
            Set(ByVal value As String)
                _sheet.Header.Center = If(value, "")
            End Set
        End Property

        Public Property Footer As String
            Get
                Return _sheet.Footer.Center
            End Get
            Set(ByVal value As String)
                _sheet.Footer.Center = If(value, "")
            End Set
        End Property
    End Class
End Namespace
