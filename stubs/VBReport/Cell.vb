' Stand-in for the commercial Excel report component that SYRATOR is built on (see README.md):
' a cell or range of the current page, its attributes, and the pictures placed on it, handed on
' to ClosedXML. CellAttr and Drawing made with New(report) act on the cell or range that the
' report addressed last. Pictures are placed in pixels at the first cell: two numbers give the
' size; four give the offsets of the top-left corner from the first cell and of the bottom-right
' corner from the last cell; six give both, and the size wins. AddLine and AddTextBox place a
' shape the same way, with no numbers over the whole cell or range, and keep it with the shape
' settings of the moment; ClosedXML draws no shapes, so ViewerControl.SaveAs adds them to the
' saved workbook (see Shape.vb).
Imports System.Globalization
Imports XL = ClosedXML.Excel

Public Class Cell
    Private ReadOnly m_report As CellReport
    Private ReadOnly m_range As XL.IXLRange

    Friend Sub New(ByVal report As CellReport, ByVal range As XL.IXLRange)
        m_report = report
        m_range = range
        Attr = New CellAttr(report, range)
        Drawing = New Drawing(report, range)
    End Sub

    Public ReadOnly Property Attr As CellAttr
    Public ReadOnly Property Drawing As Drawing

    ''' <summary>Value of the first cell; a number comes back as Double, a blank as Nothing.</summary>
    Public Property Value As Object
        Get
            Return m_report.Run(Of Object)(Function()
                                               Dim v As XL.XLCellValue = m_range.FirstCell().Value
                                               If v.IsBlank Then Return Nothing
                                               If v.IsNumber Then Return v.GetNumber()
                                               If v.IsBoolean Then Return v.GetBoolean()
                                               If v.IsDateTime Then Return v.GetDateTime()
                                               Return v.ToString()
                                           End Function)
        End Get
        Set(value As Object)
            m_report.Run(Sub() m_range.SetValue(XL.XLCellValue.FromObject(value, CultureInfo.CurrentCulture)))
        End Set
    End Property

    ''' <summary>Height in points of the rows of the cell or range.</summary>
    Public Property RowHeight As Double
        Get
            Return m_report.Run(Function() m_range.FirstRow().WorksheetRow().Height)
        End Get
        Set(value As Double)
            m_report.Run(Sub()
                             For Each r In m_range.Rows()
                                 r.WorksheetRow().Height = value
                             Next
                         End Sub)
        End Set
    End Property

    Public Sub Clear(Optional ByVal mode As CellClearMode = CellClearMode.Contents)
        m_report.Run(Sub() m_range.Clear(CType([Enum].Parse(GetType(XL.XLClearOptions), mode.ToString()), XL.XLClearOptions)))
    End Sub
End Class

Public Class CellAttr
    Private ReadOnly m_report As CellReport
    Private ReadOnly m_range As XL.IXLRange

    Public Sub New(ByVal report As CellReport)
        m_report = report
    End Sub

    Friend Sub New(ByVal report As CellReport, ByVal range As XL.IXLRange)
        m_report = report
        m_range = range
    End Sub

    Private Sub Apply(ByVal work As Action(Of XL.IXLRange))
        m_report.Run(Sub() work(If(m_range, m_report.Target)))
    End Sub

    ''' <summary>The ClosedXML value of the same name.</summary>
    Private Shared Function ByName(Of T)(ByVal value As [Enum]) As T
        Return CType([Enum].Parse(GetType(T), value.ToString()), T)
    End Function

    Public WriteOnly Property FontName As String
        Set(value As String)
            Apply(Sub(r) r.Style.Font.FontName = value)
        End Set
    End Property

    Public WriteOnly Property FontPoint As Double
        Set(value As Double)
            Apply(Sub(r) r.Style.Font.FontSize = value)
        End Set
    End Property

    Public WriteOnly Property FontStyle As FontStyle
        Set(value As FontStyle)
            Apply(Sub(r)
                      r.Style.Font.Bold = value.HasFlag(VBReport.FontStyle.Bold)
                      r.Style.Font.Italic = value.HasFlag(VBReport.FontStyle.Italic)
                  End Sub)
        End Set
    End Property

    Public WriteOnly Property FontULine As FontULine
        Set(value As FontULine)
            Apply(Sub(r) r.Style.Font.Underline = ByName(Of XL.XLFontUnderlineValues)(value))
        End Set
    End Property

    Public WriteOnly Property Format As String
        Set(value As String)
            Apply(Sub(r) r.Style.NumberFormat.Format = value)
        End Set
    End Property

    Public WriteOnly Property HorizontalAlignment As HorizontalAlignment
        Set(value As HorizontalAlignment)
            Apply(Sub(r) r.Style.Alignment.Horizontal = ByName(Of XL.XLAlignmentHorizontalValues)(value))
        End Set
    End Property

    Public WriteOnly Property VerticalAlignment As VerticalAlignment
        Set(value As VerticalAlignment)
            Apply(Sub(r) r.Style.Alignment.Vertical = ByName(Of XL.XLAlignmentVerticalValues)(value))
        End Set
    End Property

    Public WriteOnly Property Orientation As Orientation
        Set(value As Orientation)
            Apply(Sub(r) r.Style.Alignment.TextRotation = value)
        End Set
    End Property

    Public WriteOnly Property ShrinkToFit As Boolean
        Set(value As Boolean)
            Apply(Sub(r) r.Style.Alignment.ShrinkToFit = value)
        End Set
    End Property

    Public WriteOnly Property WrapText As Boolean
        Set(value As Boolean)
            Apply(Sub(r) r.Style.Alignment.WrapText = value)
        End Set
    End Property

    Public WriteOnly Property MergeCells As Boolean
        Set(value As Boolean)
            Apply(Sub(r)
                      If value Then
                          r.Merge()
                      Else
                          r.Unmerge()
                      End If
                  End Sub)
        End Set
    End Property

    Public WriteOnly Property BackColor2 As xlColor
        Set(value As xlColor)
            Apply(Sub(r) r.Style.Fill.BackgroundColor = XL.XLColor.FromIndex(value))
        End Set
    End Property

    Public WriteOnly Property ForeColor2 As xlColor
        Set(value As xlColor)
            Apply(Sub(r) r.Style.Font.FontColor = XL.XLColor.FromIndex(value))
        End Set
    End Property

    Public WriteOnly Property Pattern As Pattern
        Set(value As Pattern)
            Apply(Sub(r) r.Style.Fill.PatternType = ByName(Of XL.XLFillPatternValues)(value))
        End Set
    End Property

    Public Sub Box(ByVal type As BoxType, ByVal style As BorderStyle, ByVal color As xlColor)
        Box(type, style, XL.XLColor.FromIndex(color))
    End Sub

    Public Sub Box(ByVal type As BoxType, ByVal style As BorderStyle, ByVal color As System.Drawing.Color)
        Box(type, style, XL.XLColor.FromColor(color))
    End Sub

    Private Sub Box(ByVal type As BoxType, ByVal style As BorderStyle, ByVal color As XL.XLColor)
        Apply(Sub(r)
                  r.Style.Border.OutsideBorder = ByName(Of XL.XLBorderStyleValues)(style)
                  r.Style.Border.OutsideBorderColor = color
                  If type = BoxType.Grid Then
                      r.Style.Border.InsideBorder = ByName(Of XL.XLBorderStyleValues)(style)
                      r.Style.Border.InsideBorderColor = color
                  End If
              End Sub)
    End Sub

    Public Sub LineTop(ByVal style As BorderStyle, ByVal color As xlColor)
        Apply(Sub(r) r.FirstRow().Style.Border.SetTopBorder(ByName(Of XL.XLBorderStyleValues)(style)).Border.SetTopBorderColor(XL.XLColor.FromIndex(color)))
    End Sub

    Public Sub LineBottom(ByVal style As BorderStyle, ByVal color As xlColor)
        Apply(Sub(r) r.LastRow().Style.Border.SetBottomBorder(ByName(Of XL.XLBorderStyleValues)(style)).Border.SetBottomBorderColor(XL.XLColor.FromIndex(color)))
    End Sub

    Public Sub LineLeft(ByVal style As BorderStyle, ByVal color As xlColor)
        Apply(Sub(r) r.FirstColumn().Style.Border.SetLeftBorder(ByName(Of XL.XLBorderStyleValues)(style)).Border.SetLeftBorderColor(XL.XLColor.FromIndex(color)))
    End Sub

    Public Sub LineRight(ByVal style As BorderStyle, ByVal color As xlColor)
        Apply(Sub(r) r.LastColumn().Style.Border.SetRightBorder(ByName(Of XL.XLBorderStyleValues)(style)).Border.SetRightBorderColor(XL.XLColor.FromIndex(color)))
    End Sub

    ''' <summary>Diagonal from the top-left corner of each cell down to its bottom-right.</summary>
    Public Sub LineLeftUp(ByVal style As BorderStyle, ByVal color As xlColor)
        Apply(Sub(r) r.Style.Border.SetDiagonalDown().Border.SetDiagonalBorder(ByName(Of XL.XLBorderStyleValues)(style)).Border.SetDiagonalBorderColor(XL.XLColor.FromIndex(color)))
    End Sub

    ''' <summary>Diagonal from the top-right corner of each cell down to its bottom-left.</summary>
    Public Sub LineRightUp(ByVal style As BorderStyle, ByVal color As xlColor)
        Apply(Sub(r) r.Style.Border.SetDiagonalUp().Border.SetDiagonalBorder(ByName(Of XL.XLBorderStyleValues)(style)).Border.SetDiagonalBorderColor(XL.XLColor.FromIndex(color)))
    End Sub
End Class

Public Class Drawing
    Private ReadOnly m_report As CellReport
    Private ReadOnly m_range As XL.IXLRange

    Public Sub New(ByVal report As CellReport)
        m_report = report
    End Sub

    Friend Sub New(ByVal report As CellReport, ByVal range As XL.IXLRange)
        m_report = report
        m_range = range
    End Sub

    Public Property FontPoint As Double
    Public Property LineStyle As LineStyle
    Public Property LineWeight As Double
    Public Property FillColor2 As xlColor
    Public Property LineColor2 As xlColor
    Public Property FillColor As System.Drawing.Color
    Public Property LineColor As System.Drawing.Color

    ''' <summary>Puts the shape settings back to their first values.</summary>
    Public Sub Init()
        FontPoint = 0
        LineStyle = LineStyle.Solid
        LineWeight = 0
        FillColor2 = 0
        LineColor2 = 0
        FillColor = System.Drawing.Color.Empty
        LineColor = System.Drawing.Color.Empty
    End Sub

    ''' <summary>Places an Image (a Metafile too) or the image file at the given path.</summary>
    Public Sub AddImage(ByVal picture As Object, ParamArray placement As Double())
        m_report.Run(Sub()
                         Dim target As XL.IXLRange = If(m_range, m_report.Target)
                         Dim stream As IO.MemoryStream
                         If TypeOf picture Is String Then
                             stream = New IO.MemoryStream(IO.File.ReadAllBytes(CStr(picture)))
                         Else
                             stream = New IO.MemoryStream()
                             CType(picture, System.Drawing.Image).Save(stream, System.Drawing.Imaging.ImageFormat.Png)
                         End If
                         Dim image = target.Worksheet.AddPicture(stream).MoveTo(target.FirstCell())
                         If placement.Length >= 4 Then
                             image.MoveTo(target.FirstCell(), CInt(placement(0)), CInt(placement(1)), target.LastCell(), CInt(placement(2)), CInt(placement(3)))
                         End If
                         If placement.Length Mod 4 = 2 Then
                             image.WithSize(CInt(placement(placement.Length - 2)), CInt(placement(placement.Length - 1)))
                         End If
                     End Sub)
    End Sub

    Public Sub AddLine(ByVal type As ShapeType, ParamArray placement As Double())
        AddShape(type, Nothing, placement)
    End Sub

    Public Sub AddTextBox(ByVal type As ShapeType, ByVal text As String, ParamArray placement As Double())
        AddShape(type, If(text, ""), placement)
    End Sub

    ''' <summary>Keeps the shape for the page; the Xlsx colours win over the Xls ones when set.</summary>
    Private Sub AddShape(ByVal type As ShapeType, ByVal text As String, ByVal placement As Double())
        m_report.Run(Sub()
                         Dim target As XL.IXLRange = If(m_range, m_report.Target)
                         m_report.Shapes.Add(New Shape With {
                             .Range = target, .Type = type, .Text = text, .Placement = placement,
                             .Style = LineStyle, .Weight = LineWeight, .FontPoint = FontPoint,
                             .LineColor = If(LineColor.IsEmpty AndAlso LineColor2 <> 0, XL.XLColor.FromIndex(LineColor2).Color, LineColor),
                             .FillColor = If(FillColor.IsEmpty AndAlso FillColor2 <> 0, XL.XLColor.FromIndex(FillColor2).Color, FillColor)})
                     End Sub)
    End Sub
End Class
