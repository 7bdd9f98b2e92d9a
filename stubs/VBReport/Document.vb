' Stand-in for the commercial Excel report component that SYRATOR is built on (see README.md):
' the finished report, a ClosedXML workbook whose sheets are the pages, and the lines and text
' boxes kept for them. Joining documents in a
' batch belongs to the component's own document format, which cannot be had: Save(index) keeps
' nothing.
Imports ClosedXML.Excel

Public Class Document
    Friend ReadOnly Book As XLWorkbook
    Friend ReadOnly Shapes As List(Of Shape)

    Friend Sub New(ByVal book As XLWorkbook, ByVal shapes As List(Of Shape))
        Me.Book = book
        Me.Shapes = shapes
    End Sub

    Public Property ExcelMode As Boolean
    Public Property DocumentName As String

    ''' <summary>Drops the pages.</summary>
    Public Sub Clear()
        For Each sheet As IXLWorksheet In Book.Worksheets.ToList()
            sheet.Delete()
        Next
    End Sub

    Public Sub Close()
        Book.Dispose()
    End Sub

    Public Sub Save(ByVal index As Integer)
    End Sub
End Class
