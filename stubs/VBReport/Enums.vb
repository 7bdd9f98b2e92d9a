' Stand-in for the commercial Excel report component that SYRATOR is built on (see README.md):
' its enumerations, only those that SYRATOR names. Where a member's name is the same as
' ClosedXML's, the stand-in hands the value on to ClosedXML by that name.

''' <summary>Error numbers; Success (0) is the only one that is not an error.</summary>
Public Enum ErrorNo
    Success = 0
    FileNotFound = 1
    ReportError = 2
End Enum

''' <summary>Format of the design file; the stand-in reads and writes .xlsx only.</summary>
Public Enum ReportMode
    Xlsx
End Enum

''' <summary>What the Excel mode covers; kept as a value.</summary>
Public Enum ExcelModeType
    All
End Enum

''' <summary>How a value is put into a variable cell; kept as a value.</summary>
Public Enum VarInsertMode
    All
    InvalidAnswer
    InvalidTextBox
    InvalidCellText
End Enum

''' <summary>Whether an Excel process is left behind; kept as a value (no Excel process is used).</summary>
Public Enum ReleaseExcelTask
    Disable
    Enable
End Enum

''' <summary>Unit of picture sizes and offsets; ClosedXML places pictures in pixels.</summary>
Public Enum ScaleMode
    Pixel
End Enum

''' <summary>Page orientation; Auto keeps the design's.</summary>
Public Enum PageOrientation
    Auto
    Portrait
    Landscape
End Enum

<Flags>
Public Enum FontStyle
    Regular = 0
    Bold = 1
    Italic = 2
End Enum

Public Enum FontULine
    None
    [Single]
    [Double]
End Enum

Public Enum HorizontalAlignment
    General
    Left
    Center
    Right
End Enum

Public Enum VerticalAlignment
    Top
    Center
    Bottom
End Enum

''' <summary>Text direction; the values are Excel's text rotation codes.</summary>
Public Enum Orientation
    Horizontal = 0
    Up90 = 90
    Down90 = 180
    Vertical = 255
End Enum

''' <summary>Colours; the values are the positions in Excel's indexed colour palette.</summary>
Public Enum xlColor
    Black = 8
    White = 9
    Red = 10
    Green = 11
    Blue = 12
    Yellow = 13
End Enum

Public Enum Pattern
    None
    Solid
    LightGray
    MediumGray
    DarkGray
End Enum

''' <summary>What Clear removes from a cell.</summary>
Public Enum CellClearMode
    Contents
    AllFormats
    All
End Enum

''' <summary>Box: the outer border only; Grid: the outer border and every inner one.</summary>
Public Enum BoxType
    Box
    Grid
End Enum

Public Enum BorderStyle
    None
    Thin
    Medium
    Thick
    Dashed
    Dotted
    [Double]
    Hair
End Enum

''' <summary>Line style of a shape; kept as a value.</summary>
Public Enum LineStyle
    Solid
    Dash
    Dot
End Enum

''' <summary>Kind of shape: a line, or a rectangle.</summary>
Public Enum ShapeType
    Line
    Rectangle
End Enum
