' Stand-in for the commercial Excel report component that SYRATOR is built on (see README.md):
' a line or text box kept by Drawing.AddLine or AddTextBox. ClosedXML draws no shapes, so once
' ClosedXML has written the workbook, Draw adds them to the drawings of their pages with the
' Open XML SDK: a line shape for ShapeType.Line, a rectangle for Rectangle, a text box's text in
' it. Lines are black and shapes unfilled unless a colour was set. A shape with no cell (added
' after a failed Cell), whose page was dropped, or whose cells were deleted, is not drawn.
Imports ClosedXML.Excel
Imports DocumentFormat.OpenXml.Packaging
Imports A = DocumentFormat.OpenXml.Drawing
Imports Xdr = DocumentFormat.OpenXml.Drawing.Spreadsheet

Friend Class Shape
    Private Const EmuPerPixel As Long = 9525
    Private Const EmuPerPoint As Long = 12700

    ''' <summary>The cell or range of the page the shape is placed on; it moves with inserted rows.</summary>
    Public Range As IXLRange
    Public Type As ShapeType
    ''' <summary>The text of a text box; Nothing for a line.</summary>
    Public Text As String
    Public Placement As Double()
    Public Style As LineStyle
    Public Weight As Double
    Public FontPoint As Double
    Public LineColor As System.Drawing.Color
    Public FillColor As System.Drawing.Color

    ''' <summary>Adds the shapes of the document's pages to the workbook that was saved at path.</summary>
    Public Shared Sub Draw(ByVal path As String, ByVal document As Document)
        Dim shapes = document.Shapes.Where(Function(s) s.Range IsNot Nothing AndAlso document.Book.Worksheets.Any(Function(w) w Is s.Range.Worksheet) AndAlso s.Range.RangeAddress.IsValid).ToList()
        If shapes.Count = 0 Then
            Return
        End If
        Using file As SpreadsheetDocument = SpreadsheetDocument.Open(path, True)
            For Each page In shapes.GroupBy(Function(s) s.Range.Worksheet.Name)
                Dim sheet = file.WorkbookPart.Workbook.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Sheet)().First(Function(s) s.Name.Value = page.Key)
                Dim part = CType(file.WorkbookPart.GetPartById(sheet.Id), WorksheetPart)
                If part.DrawingsPart Is Nothing Then
                    part.AddNewPart(Of DrawingsPart)().WorksheetDrawing = New Xdr.WorksheetDrawing()
                    part.Worksheet.AddChild(New DocumentFormat.OpenXml.Spreadsheet.Drawing With {.Id = part.GetIdOfPart(part.DrawingsPart)})
                End If
                Dim drawing As Xdr.WorksheetDrawing = part.DrawingsPart.WorksheetDrawing
                Dim id As UInteger = drawing.Descendants(Of Xdr.NonVisualDrawingProperties)().Select(Function(p) p.Id.Value).DefaultIfEmpty(0UI).Max()
                For Each shape In page
                    id += 1UI
                    drawing.Append(shape.Anchor(id))
                Next
            Next
        End Using
    End Sub

    Private Shared Function Emu(ByVal pixels As Double) As Long
        Return CLng(pixels * EmuPerPixel)
    End Function

    ''' <summary>A corner: column and row counted from 0, and offsets in pixels.</summary>
    Private Shared Function Marker(Of T As {DocumentFormat.OpenXml.OpenXmlCompositeElement, New})(ByVal column As Integer, ByVal x As Double, ByVal row As Integer, ByVal y As Double) As T
        Dim corner As New T()
        corner.Append(New Xdr.ColumnId(CStr(column)), New Xdr.ColumnOffset(CStr(Emu(x))), New Xdr.RowId(CStr(row)), New Xdr.RowOffset(CStr(Emu(y))))
        Return corner
    End Function

    Private Shared Function Rgb(ByVal color As System.Drawing.Color) As A.RgbColorModelHex
        Return New A.RgbColorModelHex With {.Val = String.Format("{0:X2}{1:X2}{2:X2}", color.R, color.G, color.B)}
    End Function

    ''' <summary>Placed as Drawing.AddImage places a picture.</summary>
    Private Function Anchor(ByVal id As UInteger) As DocumentFormat.OpenXml.OpenXmlCompositeElement
        Dim first As IXLAddress = Range.FirstCell().Address
        Dim last As IXLAddress = Range.LastCell().Address
        Dim offsets As Boolean = Placement.Length >= 4
        Dim from = Marker(Of Xdr.FromMarker)(first.ColumnNumber - 1, If(offsets, Placement(0), 0), first.RowNumber - 1, If(offsets, Placement(1), 0))
        If Placement.Length Mod 4 = 2 Then
            Dim size As New Xdr.Extent With {.Cx = Emu(Placement(Placement.Length - 2)), .Cy = Emu(Placement(Placement.Length - 1))}
            Return New Xdr.OneCellAnchor(from, size, Element(id), New Xdr.ClientData())
        End If
        Dim [to] = If(offsets, Marker(Of Xdr.ToMarker)(last.ColumnNumber - 1, Placement(2), last.RowNumber - 1, Placement(3)),
                      Marker(Of Xdr.ToMarker)(last.ColumnNumber, 0, last.RowNumber, 0))
        Return New Xdr.TwoCellAnchor(from, [to], Element(id), New Xdr.ClientData())
    End Function

    Private Function Element(ByVal id As UInteger) As Xdr.Shape
        Dim line As New A.Outline(New A.SolidFill(Rgb(If(LineColor.IsEmpty, System.Drawing.Color.Black, LineColor))),
                                  New A.PresetDash With {.Val = If(Style = LineStyle.Dot, A.PresetLineDashValues.SystemDot, If(Style = LineStyle.Dash, A.PresetLineDashValues.Dash, A.PresetLineDashValues.Solid))})
        If Weight > 0 Then
            line.Width = CInt(Weight * EmuPerPoint)
        End If
        Dim fill As DocumentFormat.OpenXml.OpenXmlElement = If(FillColor.IsEmpty, New A.NoFill(), New A.SolidFill(Rgb(FillColor)))
        Dim shape As New Xdr.Shape(
            New Xdr.NonVisualShapeProperties(New Xdr.NonVisualDrawingProperties With {.Id = id, .Name = "Shape " & id},
                                             New Xdr.NonVisualShapeDrawingProperties With {.TextBox = Text IsNot Nothing}),
            New Xdr.ShapeProperties(New A.PresetGeometry(New A.AdjustValueList()) With {.Preset = If(Type = ShapeType.Line, A.ShapeTypeValues.Line, A.ShapeTypeValues.Rectangle)},
                                    fill, line))
        If Text IsNot Nothing Then
            Dim font As New A.RunProperties With {.Language = "ja-JP"}
            If FontPoint > 0 Then
                font.FontSize = CInt(FontPoint * 100)
            End If
            shape.Append(New Xdr.TextBody(New A.BodyProperties(), New A.Paragraph(New A.Run(font, New A.Text(Text)))))
        End If
        Return shape
    End Function
End Class
