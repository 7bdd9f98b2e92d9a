' Stand-in for the commercial Excel report component that SYRATOR is built on (see README.md):
' the report, its design and its pages. The Excel work is handed on to ClosedXML: the design
' (.xlsx) is opened as a workbook, each page is a copy of one design sheet in it, and at
' Report.End the design sheets are dropped so that the workbook holds the pages alone.
' Rows and columns are counted from 0. A variable is a design cell whose text is Keyword followed
' by its name; its text is cleared when the page starts and its place is kept for Cell(name).
' Page.Next puts a fresh copy of the design below the current block, rows inserted into it or
' deleted from it counted, and Pos and the row members then count from its top. No member
' throws: a failure sets ErrorNo and ErrorMessage and raises Error.
Imports System.Drawing
Imports ClosedXML.Excel

Public Class CellReport
    Public Event [Error] As EventHandler(Of ReportErrorEventArgs)

    Public Property FileName As String
    Public Property SheetName As String
    Public Property PageInfo As String
    Public Property Keyword As String = "#"
    Public Property DoubleMode As Boolean
    Public Property ScaleMode As ScaleMode
    Public Property TemporaryPath As String
    Public Property WaitTimeout As UInteger
    Public Property ExcelMode As Boolean
    Public Property ExcelModeType As ExcelModeType
    Public Property ReportMode As ReportMode
    Public Property VarInsertMode As VarInsertMode
    Public Property ErrorNo As ErrorNo
    Public Property ErrorMessage As String
    ''' <summary>The finished pages; Nothing until Report.End.</summary>
    Public Property Document As Document
    Public ReadOnly Property Report As Report
    Public ReadOnly Property Page As Page

    ''' <summary>The design sheets and the pages made from them.</summary>
    Friend Book As XLWorkbook
    Friend Designs As New List(Of String)
    ''' <summary>The current page, the design sheet it was made from, and the rows above its block.</summary>
    Friend Sheet As IXLWorksheet
    Friend Design As IXLWorksheet
    Friend Origin As Integer
    ''' <summary>Rows of the current block: the design's used rows, after RowInsert and RowDelete on it.</summary>
    Friend BlockHeight As Integer
    ''' <summary>Lines and text boxes for the pages, drawn when the document is saved.</summary>
    Friend Shapes As New List(Of Shape)
    ''' <summary>The cell or range addressed last, for the shared CellAttr and Drawing.</summary>
    Friend Target As IXLRange
    Private ReadOnly m_variables As New Dictionary(Of String, List(Of IXLCell))
    Private m_copiedRow As Integer
    Private m_copiedColumn As Integer

    Public Sub New()
        Report = New Report(Me)
        Page = New Page(Me)
    End Sub

    Public Sub Dispose()
        Book?.Dispose()
    End Sub

    Friend Sub Fail(ByVal no As ErrorNo, ByVal message As String)
        ErrorNo = no
        ErrorMessage = message
        RaiseEvent [Error](Me, New ReportErrorEventArgs(no))
    End Sub

    Friend Function Run(Of T)(ByVal work As Func(Of T)) As T
        Try
            Return work()
        Catch ex As Exception
            Fail(ErrorNo.ReportError, ex.Message)
            Return Nothing
        End Try
    End Function

    Friend Sub Run(ByVal work As Action)
        Run(Function()
                work()
                Return True
            End Function)
    End Sub

    ''' <summary>Opens the design from FileName, or from the given stream.</summary>
    Friend Sub Open(ByVal design As IO.Stream)
        If design Is Nothing AndAlso Not IO.File.Exists(FileName) Then
            Fail(ErrorNo.FileNotFound, "デザインファイルが存在しません：" & FileName)
            Return
        End If
        Run(Sub()
                Book = If(design Is Nothing, New XLWorkbook(FileName), New XLWorkbook(design))
                Designs = Book.Worksheets.Select(Function(s) s.Name).ToList()
                Shapes = New List(Of Shape)
                Document = Nothing
            End Sub)
    End Sub

    ''' <summary>Finds the variables among the given cells of the current page and clears their text.</summary>
    Friend Sub FindVariables(ByVal cells As IXLCells)
        m_variables.Clear()
        For Each c In cells.Where(Function(x) x.GetString().StartsWith(Keyword)).ToList()
            Dim name As String = c.GetString().Substring(Keyword.Length)
            If Not m_variables.ContainsKey(name) Then
                m_variables(name) = New List(Of IXLCell)
            End If
            m_variables(name).Add(c)
            c.Clear(XLClearOptions.Contents)
        Next
    End Sub

    ''' <summary>Row number on the sheet of row y of the current block.</summary>
    Friend Function SheetRow(ByVal y As Integer) As Integer
        Return Origin + y + 1
    End Function

    Private Function Address(ByVal find As Func(Of IXLRange)) As Cell
        Target = Run(find)
        Return New Cell(Me, Target)
    End Function

    Public Function Pos(ByVal x As Integer, ByVal y As Integer) As Cell
        Return Pos(x, y, x, y)
    End Function

    Public Function Pos(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer) As Cell
        Return Address(Function() Sheet.Range(SheetRow(sy), sx + 1, SheetRow(ey), ex + 1))
    End Function

    ''' <summary>A variable, or an address such as B3, moved x columns and y rows.</summary>
    Public Function Cell(ByVal name As String, Optional ByVal x As Integer = 0, Optional ByVal y As Integer = 0) As Cell
        Return Address(Function()
                           Dim at As IXLCell = If(m_variables.ContainsKey(name), m_variables(name)(0), Sheet.Cell(name).CellBelow(Origin))
                           Return Sheet.Cell(at.Address.RowNumber + y, at.Address.ColumnNumber + x).AsRange()
                       End Function)
    End Function

    Public Function VarCheck(ByVal name As String) As Boolean
        Return m_variables.ContainsKey(name)
    End Function

    ''' <summary>Column and row of the index-th cell of the variable, counted as in Pos.</summary>
    Public Function GetVarNamePos(ByVal name As String, ByVal index As Integer) As Point
        Return Run(Function()
                       Dim at As IXLAddress = m_variables(name)(index).Address
                       Return New Point(at.ColumnNumber - 1, at.RowNumber - 1 - Origin)
                   End Function)
    End Function

    Public Sub RowClear(ByVal sy As Integer, Optional ByVal count As Integer = 1)
        Run(Sub() Sheet.Rows(SheetRow(sy), SheetRow(sy) + count - 1).Clear())
    End Sub

    Public Sub RowInsert(ByVal sy As Integer, Optional ByVal count As Integer = 1)
        Run(Sub()
                Sheet.Row(SheetRow(sy)).InsertRowsAbove(count)
                If sy <= BlockHeight Then
                    BlockHeight += count
                End If
            End Sub)
    End Sub

    Public Sub RowDelete(ByVal sy As Integer, Optional ByVal count As Integer = 1)
        Run(Sub()
                Sheet.Rows(SheetRow(sy), SheetRow(sy) + count - 1).Delete()
                BlockHeight -= Math.Max(0, Math.Min(count, BlockHeight - sy))
            End Sub)
    End Sub

    ''' <summary>With one argument, remembers the row for RowPaste and RowInsertCopied.</summary>
    Public Sub RowCopy(ByVal sy As Integer, Optional ByVal dy As Integer = -1)
        m_copiedRow = SheetRow(sy)
        If dy >= 0 Then
            RowPaste(dy)
        End If
    End Sub

    Public Sub RowPaste(ByVal dy As Integer)
        Run(Sub() Sheet.Row(m_copiedRow).CopyTo(Sheet.Row(SheetRow(dy))))
    End Sub

    Public Sub RowInsertCopied(ByVal sy As Integer, Optional ByVal count As Integer = 1)
        RowInsert(sy, count)
        If m_copiedRow >= SheetRow(sy) Then
            m_copiedRow += count
        End If
        For i As Integer = 0 To count - 1
            RowPaste(sy + i)
        Next
    End Sub

    Public Sub ColumnClear(ByVal sx As Integer, Optional ByVal count As Integer = 1)
        Run(Sub() Sheet.Columns(sx + 1, sx + count).Clear())
    End Sub

    Public Sub ColumnInsert(ByVal sx As Integer, Optional ByVal count As Integer = 1)
        Run(Sub() Sheet.Column(sx + 1).InsertColumnsBefore(count))
    End Sub

    Public Sub ColumnDelete(ByVal sx As Integer, Optional ByVal count As Integer = 1)
        Run(Sub() Sheet.Columns(sx + 1, sx + count).Delete())
    End Sub

    ''' <summary>With one argument, remembers the column for ColumnPaste and ColumnInsertCopied.</summary>
    Public Sub ColumnCopy(ByVal sx As Integer, Optional ByVal dx As Integer = -1)
        m_copiedColumn = sx + 1
        If dx >= 0 Then
            ColumnPaste(dx)
        End If
    End Sub

    Public Sub ColumnPaste(ByVal dx As Integer)
        Run(Sub() Sheet.Column(m_copiedColumn).CopyTo(Sheet.Column(dx + 1)))
    End Sub

    Public Sub ColumnInsertCopied(ByVal sx As Integer, Optional ByVal count As Integer = 1)
        ColumnInsert(sx, count)
        If m_copiedColumn >= sx + 1 Then
            m_copiedColumn += count
        End If
        For i As Integer = 0 To count - 1
            ColumnPaste(sx + i)
        Next
    End Sub
End Class

Public Class ReportErrorEventArgs
    Inherits EventArgs

    Public ReadOnly Property ErrorNo As ErrorNo

    Public Sub New(ByVal no As ErrorNo)
        ErrorNo = no
    End Sub
End Class

''' <summary>Opens the design and finishes the report.</summary>
Public Class Report
    Private ReadOnly m_report As CellReport

    Friend Sub New(ByVal report As CellReport)
        m_report = report
    End Sub

    Public Sub Start()
        m_report.Open(Nothing)
    End Sub

    Public Sub File()
        m_report.Open(Nothing)
    End Sub

    Public Sub Embed(ByVal design As IO.Stream)
        m_report.Open(design)
    End Sub

    Public Sub Embed(ByVal design As Byte())
        m_report.Open(New IO.MemoryStream(design))
    End Sub

    ''' <summary>Drops the design sheets and leaves the pages in Document.</summary>
    Public Sub [End]()
        m_report.Run(Sub()
                         For Each name As String In m_report.Designs
                             m_report.Book.Worksheet(name).Delete()
                         Next
                         m_report.Designs.Clear()
                         m_report.Sheet = Nothing
                         m_report.Document = New Document(m_report.Book, m_report.Shapes) With {.ExcelMode = m_report.ExcelMode}
                     End Sub)
    End Sub
End Class

''' <summary>The pages of the report.</summary>
Public Class Page
    Private ReadOnly m_report As CellReport

    Friend Sub New(ByVal report As CellReport)
        m_report = report
        Attr = New PageAttr(report)
    End Sub

    Public ReadOnly Property Attr As PageAttr

    ''' <summary>Pages made so far.</summary>
    Public ReadOnly Property TotalCount As Integer
        Get
            Return If(m_report.Book Is Nothing, 0, m_report.Book.Worksheets.Count - m_report.Designs.Count)
        End Get
    End Property

    ''' <summary>Name of the current page.</summary>
    Public WriteOnly Property Name As String
        Set(value As String)
            m_report.Run(Sub() m_report.Sheet.Name = value)
        End Set
    End Property

    ''' <summary>Starts a page from design sheet SheetName, else the first, named by its number.</summary>
    Public Sub Start()
        Start(m_report.SheetName, CStr(TotalCount + 1))
    End Sub

    ''' <summary>Starts a page named page as a copy of design sheet sheet.</summary>
    Public Sub Start(ByVal sheet As String, ByVal page As String)
        m_report.Run(Sub()
                         m_report.Design = If(String.IsNullOrEmpty(sheet), m_report.Book.Worksheet(1), m_report.Book.Worksheet(sheet))
                         m_report.Sheet = m_report.Design.CopyTo(page)
                         m_report.Origin = 0
                         m_report.BlockHeight = If(m_report.Design.LastRowUsed(XLCellsUsedOptions.All)?.RowNumber(), 0)
                         m_report.FindVariables(m_report.Sheet.CellsUsed())
                     End Sub)
    End Sub

    ''' <summary>Puts a fresh copy of the design below the current block as it stands, after a page break if asked.</summary>
    Public Sub [Next](Optional ByVal pageBreak As Boolean = False)
        m_report.Run(Sub()
                         Dim design As IXLRange = m_report.Design.Range(m_report.Design.Cell(1, 1), m_report.Design.LastCellUsed(XLCellsUsedOptions.All))
                         If pageBreak Then
                             m_report.Sheet.PageSetup.AddHorizontalPageBreak(m_report.Origin + m_report.BlockHeight)
                         End If
                         m_report.Origin += m_report.BlockHeight
                         m_report.BlockHeight = design.RowCount()
                         m_report.FindVariables(design.CopyTo(m_report.Sheet.Cell(m_report.SheetRow(0), 1)).CellsUsed())
                     End Sub)
    End Sub

    ''' <summary>Prints rows row to row + count - 1 at the top of every printed sheet.</summary>
    Public Sub Repeat(ByVal row As Integer, Optional ByVal count As Integer = 1)
        m_report.Run(Sub() m_report.Sheet.PageSetup.SetRowsToRepeatAtTop(row + 1, row + count))
    End Sub

    Public Sub [End]()
        m_report.Sheet = Nothing
    End Sub
End Class

''' <summary>Paper, orientation, scale and print area of the current page.</summary>
Public Class PageAttr
    Private ReadOnly m_report As CellReport

    Friend Sub New(ByVal report As CellReport)
        m_report = report
    End Sub

    Public Sub Size(ByVal paper As System.Drawing.Printing.PaperKind)
        Size(PageOrientation.Auto, 0, paper)
    End Sub

    Public Sub Size(ByVal scale As Integer, ByVal paper As System.Drawing.Printing.PaperKind)
        Size(PageOrientation.Auto, scale, paper)
    End Sub

    Public Sub Size(ByVal orientation As PageOrientation, ByVal paper As System.Drawing.Printing.PaperKind)
        Size(orientation, 0, paper)
    End Sub

    ''' <summary>The paper kinds share Excel's paper numbers; Auto keeps the design's orientation,
    ''' and a scale outside Excel's 10 to 400 percent keeps the design's scale.</summary>
    Public Sub Size(ByVal orientation As PageOrientation, ByVal scale As Integer, ByVal paper As System.Drawing.Printing.PaperKind)
        m_report.Run(Sub()
                         Dim setup As IXLPageSetup = m_report.Sheet.PageSetup
                         setup.PaperSize = CType(paper, XLPaperSize)
                         If orientation <> PageOrientation.Auto Then
                             setup.PageOrientation = If(orientation = PageOrientation.Landscape, XLPageOrientation.Landscape, XLPageOrientation.Portrait)
                         End If
                         If scale >= 10 AndAlso scale <= 400 Then
                             setup.Scale = scale
                         End If
                     End Sub)
    End Sub

    Public Sub PrintArea(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer)
        m_report.Run(Sub()
                         m_report.Sheet.PageSetup.PrintAreas.Clear()
                         m_report.Sheet.PageSetup.PrintAreas.Add(m_report.SheetRow(sy), sx + 1, m_report.SheetRow(ey), ex + 1)
                     End Sub)
    End Sub
End Class
