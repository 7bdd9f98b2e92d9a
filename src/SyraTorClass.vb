''' <summary>
''' Wraps one AdvanceSoftware.VBReport CellReport, plus a CellAttr and a Drawing built on it, behind
''' a flat set of forwarding members that fill a spreadsheet report from a design file. The
''' constructor creates all three objects from a design path, and every other member reaches one of
''' them. Cell-addressed members look the target up through ElrezoCellReport.Cell or Pos, while the
''' plain attribute, border and drawing members write to the shared ElrezoCellAttr or ElrezoDrawing,
''' whose settings persist between calls. Report and page members wrap the library's Report and Page
''' calls, and PageStart and PageEnd keep p_TotalPageCount in step. Library errors arrive through
''' the Error event and are shown in a message box rather than thrown.
''' </summary>
Public Class SyraTorClass
    ''' <summary>
    ''' Set once from the constructor's DebugTrace argument. When True, New writes a separator and
    ''' the design path with Trace.WriteLine, and Dispose writes a closing marker and a separator.
    ''' No other member reads it, so tracing covers only the start and the end of an instance's
    ''' life.
    ''' </summary>
    Private blnDebugTrace As Boolean = False
    '--------------------------------------------------------------------------------
    ' 定数
    '--------------------------------------------------------------------------------
    ''' <summary>
    ''' 変数挿入モードの判定定数
    ''' </summary>
    Public Enum ENM_INSERTMODE As Integer
        All = 0       '常に挿入
        InvalidAnswer = 1 '無効時は文字列入力
        InvalidTextBox = 2 '無効時はカーソル移動
        ''' <summary>
        ''' The four values are 0, 1, 2 and 4, but VarInsertMode matches its argument with Select
        ''' Case on exact values, so they do not combine as flags. For example, InvalidAnswer Or
        ''' InvalidTextBox gives 3, which matches no Case and leaves the report's insert mode as it
        ''' was.
        ''' </summary>
        InvalidCellText = 4 '無効時は空白セル入力
    End Enum

    ''' <summary>
    ''' Public and set by the constructor, but read only when FileName runs, which copies the
    ''' current value into ElrezoCellReport.FileName. Assigning another path after construction and
    ''' before FileName therefore changes the design file handed to the report, and the empty check
    ''' in New is not repeated for a path set this way.
    ''' </summary>
    Public strDesignFilePath As String = ""

    Public docDocument As AdvanceSoftware.VBReport.Document = Nothing
    ''' <summary>
    ''' Page total kept in this class. The PageStart overload that takes a sheet name and a page
    ''' string sets it to 0, and PageEnd overwrites it with Page.TotalCount, so it is meaningful
    ''' only after PageEnd. The no-argument PageStart leaves the previous total in place.
    ''' </summary>
    Public p_TotalPageCount As Integer = 0 'ページ総数
    ''' <summary>
    ''' Declared WithEvents so that the Handles clause on ElrezoCellReport_Error can bind to its
    ''' Error event. Under Visual Basic WithEvents rules, assigning a different CellReport to this
    ''' public field moves the handler to the new object, while ElrezoCellAttr and ElrezoDrawing,
    ''' built against the first report in the constructor, are not recreated.
    ''' </summary>
    Public WithEvents ElrezoCellReport As AdvanceSoftware.VBReport.CellReport = Nothing '帳票オブジェクト
    ''' <summary>
    ''' Single attribute object, built on ElrezoCellReport in the constructor. The parameterless
    ''' formatting properties and the Box, Line and XlsxBox methods all write to this one object, so
    ''' a setting carries over from one call to the next until it is overwritten.
    ''' </summary>
    Public ElrezoCellAttr As AdvanceSoftware.VBReport.CellAttr = Nothing             '罫線用オブジェクト
    ''' <summary>
    ''' Single drawing object, built on ElrezoCellReport in the constructor. The line, fill and text
    ''' box properties, and the AddImage, XlsxAddLine and XlsxAddTextBox methods that take no cell
    ''' address, all work through it. SetCellAddImage and SetPosAddImage use the Drawing of the
    ''' addressed cell instead.
    ''' </summary>
    Public ElrezoDrawing As AdvanceSoftware.VBReport.Drawing = Nothing               '図形用オブジェクト
    Private disposedValue As Boolean
    ''' <summary>
    ''' Read only once, at the end of the constructor, to set ElrezoCellReport.ReportMode. Because
    ''' field initialisers run before the constructor body, a caller can reach this field only after
    ''' the report mode has already been copied. A later change here does not reach the report; to
    ''' change the mode afterwards, ElrezoCellReport.ReportMode itself has to be set.
    ''' </summary>
    Public ElrezoReportMode As AdvanceSoftware.VBReport.ReportMode = AdvanceSoftware.VBReport.ReportMode.Xlsx
    ''' <summary>
    ''' Builds the report, attribute and drawing objects for one design file and applies the
    ''' starting modes: ExcelMode off, ExcelModeType All, and the ReportMode held in
    ''' ElrezoReportMode. The DebugTrace flag is stored first, so the trace lines also appear in the
    ''' empty-path case.
    ''' </summary>
    Public Sub New(ByVal filePath As String, Optional ByVal DebugTrace As Boolean = False)
        blnDebugTrace = DebugTrace
        If blnDebugTrace Then
            Trace.WriteLine("--------------------------------------------")
            ' The path is formatted into the trace before it is validated, so an empty path shows
            ' up in the trace as "New (  )" just before the constructor stops.
            Trace.WriteLine(String.Format("★ New ( {0} )", filePath))
        End If

        ' The path is stored before it is checked, so after the empty-path exit the field still
        ' holds that empty value.
        strDesignFilePath = filePath
        ' A Nothing path compares equal to "" in Visual Basic, so it takes this branch as well.
        ' The message box is shown and construction stops before any VBReport object is made. The
        ' instance still exists, but ElrezoCellReport, ElrezoCellAttr and ElrezoDrawing stay
        ' Nothing, so any later member, Dispose included, throws NullReferenceException. Callers
        ' must pass a non-empty path.
        If strDesignFilePath = "" Then
            ' The message box is modal, so the constructor does not return until the user closes
            ' it, and no exception tells the caller that construction stopped early.
            Windows.MessageBox.Show("デザインファイルのパスが設定されていないため、インスタンスの生成を実行できません。")
            Exit Sub
        End If

        Dim strExtension As String = IO.Path.GetExtension(strDesignFilePath)

        '帳票オブジェクトが作成されていない時
        If ElrezoCellReport Is Nothing Then
            '帳票オブジェクトの作成
            ElrezoCellReport = New AdvanceSoftware.VBReport.CellReport()
        End If
        '罫線オブジェクトが作成されていない時
        If ElrezoCellAttr Is Nothing Then
            '罫線オブジェクトの作成
            ElrezoCellAttr = New AdvanceSoftware.VBReport.CellAttr(Me.ElrezoCellReport)
        End If
        ' CellAttr above and this Drawing are both built on Me.ElrezoCellReport, so the report
        ' object has to exist before either is created. Moving these blocks ahead of the
        ' CellReport creation would hand them Nothing.
        If ElrezoDrawing Is Nothing Then
            ElrezoDrawing = New AdvanceSoftware.VBReport.Drawing(Me.ElrezoCellReport)
        End If
        'エクセル形式にする＝True
        ElrezoCellReport.ExcelMode = False

        ' ExcelMode can be switched later through the ExcelMode method. ExcelModeType stays All
        ' unless a caller changes it on ElrezoCellReport directly.
        ElrezoCellReport.ExcelModeType = AdvanceSoftware.VBReport.ExcelModeType.All
        ' No caller code can run between the field initialiser and this line, so every new
        ' instance starts with ReportMode Xlsx.
        ElrezoCellReport.ReportMode = ElrezoReportMode
    End Sub
    ''' <summary>
    ''' Fallback paper size for the PageAttrSize overloads that take the paper as a string. When the
    ''' name is not a member of PaperKind, A4 is used instead of throwing.
    ''' </summary>
    Private Const PRT_PAPERKIND_DEFAULT As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4
    ''' <summary>
    ''' Each call writes the trace lines when tracing is on and forwards to
    ''' ElrezoCellReport.Dispose. The fields are not set to Nothing afterwards, so later calls on
    ''' this instance still reach the disposed report object.
    ''' </summary>
    Public Sub Dispose()
        If blnDebugTrace Then
            Trace.WriteLine("☆ Dispose")
            Trace.WriteLine("--------------------------------------------")
        End If
        ' Only ElrezoCellReport is disposed here. The class does not implement IDisposable, so a
        ' Using block cannot be used and callers must call Dispose themselves.
        ElrezoCellReport.Dispose()
    End Sub
    ' セル座標指定RowHeight設定
    Default Public Property SetPosRowHeight(sx As Integer, sy As Integer) As System.Double
        Get
            ' Default property with two indices. For an instance rpt, rpt(2, 5) reads the
            ' RowHeight of Pos(2, 5), and rpt(2, 5) = 18.0 assigns 18.0 to it. Despite the Set
            ' prefix in its name, this overload can also be read.
            Return ElrezoCellReport.Pos(sx, sy).RowHeight
        End Get
        Set(ByVal value As System.Double)
            ElrezoCellReport.Pos(sx, sy).RowHeight = value
        End Set
    End Property
    ' セル範囲指定RowHeight設定
    Default Public Property SetPosRowHeight(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As System.Double
        Get
            ' The four-index default overload addresses a range through Pos(sx, sy, ex, ey). For
            ' example, rpt(0, 3, 10, 3) = 12.0 passes 12.0 to the RowHeight of the range from (0,
            ' 3) to (10, 3), and reading it returns that range object's RowHeight.
            Return ElrezoCellReport.Pos(sx, sy, ex, ey).RowHeight
        End Get
        Set(ByVal value As System.Double)
            ElrezoCellReport.Pos(sx, sy, ex, ey).RowHeight = value
        End Set
    End Property
    ' セル座標指定文字設定
    Public WriteOnly Property SetPosFontName(sx As Integer, sy As Integer) As String
        Set(value As String)
            ' Parameterised WriteOnly property, assigned as rpt.SetPosFontName(1, 4) = name. Each
            ' assignment calls Pos and writes to the addressed cell's Attr, so the shared
            ' ElrezoCellAttr is not touched. There is no getter, so the value cannot be read back
            ' through this member.
            ElrezoCellReport.Pos(sx, sy).Attr.FontName = value
        End Set
    End Property
    ' セル範囲指定文字設定
    Public WriteOnly Property SetPosFontName(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As String
        Set(value As String)
            ' Range form: one assignment sets FontName on the Attr of the whole Pos(sx, sy, ex,
            ' ey) range, with no loop over cells in this class.
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.FontName = value
        End Set
    End Property
    ' セル座標指定文字サイズ設定
    Public WriteOnly Property SetPosFontPoint(sx As Integer, sy As Integer) As Double
        Set(value As Double)
            ' Font size is a Double, so fractional sizes such as 10.5 pass through unchanged. No
            ' range check is made here, so a zero or negative size reaches the library as given.
            ElrezoCellReport.Pos(sx, sy).Attr.FontPoint = value
        End Set
    End Property
    ' セル範囲指定文字サイズ設定
    Public WriteOnly Property SetPosFontPoint(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As Double
        Set(value As Double)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.FontPoint = value
        End Set
    End Property
    ' セル座標指定文字種設定
    Public WriteOnly Property SetPosFontStyle(sx As Integer, sy As Integer) As AdvanceSoftware.VBReport.FontStyle
        Set(value As AdvanceSoftware.VBReport.FontStyle)
            ' The value type is AdvanceSoftware.VBReport.FontStyle, which is a different type from
            ' System.Drawing.FontStyle even though the names match.
            ElrezoCellReport.Pos(sx, sy).Attr.FontStyle = value
        End Set
    End Property
    ' セル範囲指定文字種設定
    Public WriteOnly Property SetPosFontStyle(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As AdvanceSoftware.VBReport.FontStyle
        Set(value As AdvanceSoftware.VBReport.FontStyle)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.FontStyle = value
        End Set
    End Property
    ' セル座標指定下線設定
    Public WriteOnly Property SetPosFontULine(sx As Integer, sy As Integer) As AdvanceSoftware.VBReport.FontULine
        Set(value As AdvanceSoftware.VBReport.FontULine)
            ElrezoCellReport.Pos(sx, sy).Attr.FontULine = value
        End Set
    End Property
    ' セル範囲指定下線設定
    Public WriteOnly Property SetPosFontULine(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As AdvanceSoftware.VBReport.FontULine
        Set(value As AdvanceSoftware.VBReport.FontULine)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.FontULine = value
        End Set
    End Property
    ' セル座標指定表示書式
    Public WriteOnly Property SetPosFormat(sx As Integer, sy As Integer) As String
        Set(value As String)
            ' The format string reaches Attr.Format exactly as given. This class neither checks
            ' nor translates it, so the accepted syntax is whatever the library takes.
            ElrezoCellReport.Pos(sx, sy).Attr.Format = value
        End Set
    End Property
    ' セル範囲指定表示書式
    Public WriteOnly Property SetPosFormat(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As String
        Set(value As String)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.Format = value
        End Set
    End Property
    ' セル座標指定水平配置
    Public WriteOnly Property SetPosHorizontalAlignment(sx As Integer, sy As Integer) As AdvanceSoftware.VBReport.HorizontalAlignment
        Set(value As AdvanceSoftware.VBReport.HorizontalAlignment)
            ' The alignment, orientation, shrink and wrap setters all follow one pattern: a
            ' two-index form for one cell and a four-index form for a range, each writing a single
            ' Attr property of the addressed target.
            ElrezoCellReport.Pos(sx, sy).Attr.HorizontalAlignment = value
        End Set
    End Property
    ' セル範囲指定水平配置
    Public WriteOnly Property SetPosHorizontalAlignment(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As AdvanceSoftware.VBReport.HorizontalAlignment
        Set(value As AdvanceSoftware.VBReport.HorizontalAlignment)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.HorizontalAlignment = value
        End Set
    End Property
    ' セル座標指定垂直配置
    Public WriteOnly Property SetPosVerticalAlignment(sx As Integer, sy As Integer) As AdvanceSoftware.VBReport.VerticalAlignment
        Set(value As AdvanceSoftware.VBReport.VerticalAlignment)
            ElrezoCellReport.Pos(sx, sy).Attr.VerticalAlignment = value
        End Set
    End Property
    ' セル範囲指定垂直配置
    Public WriteOnly Property SetPosVerticalAlignment(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As AdvanceSoftware.VBReport.VerticalAlignment
        Set(value As AdvanceSoftware.VBReport.VerticalAlignment)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.VerticalAlignment = value
        End Set
    End Property
    ' セル座標指定方向
    Public WriteOnly Property SetPosOrientation(sx As Integer, sy As Integer) As AdvanceSoftware.VBReport.Orientation
        Set(value As AdvanceSoftware.VBReport.Orientation)
            ElrezoCellReport.Pos(sx, sy).Attr.Orientation = value
        End Set
    End Property
    ' セル範囲指定方向
    Public WriteOnly Property SetPosOrientation(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As AdvanceSoftware.VBReport.Orientation
        Set(value As AdvanceSoftware.VBReport.Orientation)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.Orientation = value
        End Set
    End Property
    ' セル座標指定縮小して全体表示
    Public WriteOnly Property SetPosShrinkToFit(sx As Integer, sy As Integer) As System.Boolean
        Set(value As System.Boolean)
            ElrezoCellReport.Pos(sx, sy).Attr.ShrinkToFit = value
        End Set
    End Property
    ' セル範囲指定縮小して全体表示
    Public WriteOnly Property SetPosShrinkToFit(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As System.Boolean
        Set(value As System.Boolean)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.ShrinkToFit = value
        End Set
    End Property
    ' セル座標指定折り返して全体表示
    Public WriteOnly Property SetPosWrapText(sx As Integer, sy As Integer) As System.Boolean
        Set(value As System.Boolean)
            ElrezoCellReport.Pos(sx, sy).Attr.WrapText = value
        End Set
    End Property
    ' セル範囲指定折り返して全体表示
    Public WriteOnly Property SetPosWrapText(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As System.Boolean
        Set(value As System.Boolean)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.WrapText = value
        End Set
    End Property
    ' セル範囲指定セル結合
    Public WriteOnly Property SetPosMergeCells(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As System.Boolean
        Set(value As System.Boolean)
            ' Merging is offered only in the four-index range form. Assigning True or False passes
            ' that value to MergeCells of the range from (sx, sy) to (ex, ey).
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.MergeCells = value
        End Set
    End Property
    ' セル座標指定背景色設定
    Public WriteOnly Property SetPosBackColor(sx As Integer, sy As Integer) As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ' Background colour goes to BackColor2, which takes an xlColor. The Drawing properties
            ' further down accept System.Drawing.Color for their Xlsx variants, but every cell
            ' colour setter in this class takes only xlColor.
            ElrezoCellReport.Pos(sx, sy).Attr.BackColor2 = value
        End Set
    End Property
    ' セル範囲指定背景色設定
    Public WriteOnly Property SetPosBackColor(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.BackColor2 = value
        End Set
    End Property
    ' セル座標指定文字色設定
    Public WriteOnly Property SetPosForeColor(sx As Integer, sy As Integer) As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ' Text colour goes to ForeColor2 as an xlColor, matching SetPosBackColor. The same
            ' pair exists for the shared ElrezoCellAttr as the BackColor and ForeColor properties.
            ElrezoCellReport.Pos(sx, sy).Attr.ForeColor2 = value
        End Set
    End Property
    ' セル範囲指定文字色設定
    Public WriteOnly Property SetPosForeColor(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.ForeColor2 = value
        End Set
    End Property
    ' セル座標指定色パターン設定
    Public WriteOnly Property SetPosPattern(sx As Integer, sy As Integer) As AdvanceSoftware.VBReport.Pattern
        Set(value As AdvanceSoftware.VBReport.Pattern)
            ' The pattern is written as its own Attr property, separate from BackColor2, so
            ' setting a pattern and setting a background colour take two assignments.
            ElrezoCellReport.Pos(sx, sy).Attr.Pattern = value
        End Set
    End Property
    ' セル範囲指定色パターン設定
    Public WriteOnly Property SetPosPattern(sx As Integer, sy As Integer, ex As Integer, ey As Integer) As AdvanceSoftware.VBReport.Pattern
        Set(value As AdvanceSoftware.VBReport.Pattern)
            ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.Pattern = value
        End Set
    End Property
    ' セル名称指定背景色設定
    Public WriteOnly Property SetCellBackColor(strCellName As String) As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ' Name-addressed form: the cell is looked up with Cell(strCellName) on every
            ' assignment, so the target follows the name known to the report rather than fixed
            ' coordinates.
            ElrezoCellReport.Cell(strCellName).Attr.BackColor2 = value
        End Set
    End Property
    ' セル名称＋オフセット指定背景色設定
    Public WriteOnly Property SetCellBackColor(strCellName As String, intOffsetX As Integer, intOffsetY As Integer) As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ' Both offsets go to Cell together with the name, so one named cell can act as the
            ' base for a loop such as intOffsetY = 0, 1, 2, … that colours one cell per item.
            ElrezoCellReport.Cell(strCellName, intOffsetX, intOffsetY).Attr.BackColor2 = value
        End Set
    End Property
    ' セル名称指定文字色設定
    Public WriteOnly Property SetCellForeColor(strCellName As String) As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ' Same lookup as SetCellBackColor, but the value goes to ForeColor2. Background and
            ' text colour of a named cell therefore need two separate assignments.
            ElrezoCellReport.Cell(strCellName).Attr.ForeColor2 = value
        End Set
    End Property
    ' セル名称＋オフセット指定文字色設定
    Public WriteOnly Property SetCellForeColor(strCellName As String, intOffsetX As Integer, intOffsetY As Integer) As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ElrezoCellReport.Cell(strCellName, intOffsetX, intOffsetY).Attr.ForeColor2 = value
        End Set
    End Property
    ' セル名称指定色パターン設定
    Public WriteOnly Property SetCellPattern(strCellName As String) As AdvanceSoftware.VBReport.Pattern
        Set(value As AdvanceSoftware.VBReport.Pattern)
            ' The named-cell pattern setters mirror the coordinate ones, using Cell in place of
            ' Pos.
            ElrezoCellReport.Cell(strCellName).Attr.Pattern = value
        End Set
    End Property
    ' セル名称＋オフセット指定色パターン設定
    Public WriteOnly Property SetCellPattern(strCellName As String, intOffsetX As Integer, intOffsetY As Integer) As AdvanceSoftware.VBReport.Pattern
        Set(value As AdvanceSoftware.VBReport.Pattern)
            ElrezoCellReport.Cell(strCellName, intOffsetX, intOffsetY).Attr.Pattern = value
        End Set
    End Property
    ' キーワード設定
    Public Property Keyword() As String
        Get
            ' Keyword, DoubleMode, ScaleMode and TemporaryPath read and write ElrezoCellReport on
            ' every access. No copy is kept in this class, so a value set on ElrezoCellReport by
            ' other code is what these getters return.
            Return ElrezoCellReport.Keyword
        End Get
        Set(ByVal value As String)
            ElrezoCellReport.Keyword = value
        End Set
    End Property
    ' 倍角処理
    Public Property DoubleMode() As Boolean
        Get
            Return ElrezoCellReport.DoubleMode
        End Get
        Set(ByVal value As Boolean)
            ElrezoCellReport.DoubleMode = value
        End Set
    End Property
    ' モード設定
    Public Property ScaleMode() As AdvanceSoftware.VBReport.ScaleMode
        Get
            Return ElrezoCellReport.ScaleMode
        End Get
        Set(ByVal value As AdvanceSoftware.VBReport.ScaleMode)
            ElrezoCellReport.ScaleMode = value
        End Set
    End Property
    ' 一時作業フォルダーの設定
    Public Property TemporaryPath() As String
        Get
            Return ElrezoCellReport.TemporaryPath
        End Get
        Set(ByVal value As String)
            ' The folder string is passed to the library unchanged, with no existence check or
            ' path normalisation here.
            ElrezoCellReport.TemporaryPath = value
        End Set
    End Property
    ' タイムアウト設定
    Public WriteOnly Property WaitTimeout() As UInteger
        Set(ByVal value As UInteger)
            ' WriteOnly and typed UInteger, so negative values cannot be passed, and the value
            ' cannot be read back through this class.
            ElrezoCellReport.WaitTimeout = value
        End Set
    End Property
    ' エラー  番号取得
    Public ReadOnly Property ErrNo() As AdvanceSoftware.VBReport.ErrorNo
        Get
            ' ErrNo and ErrMsg read the report's error number and message on every access rather
            ' than from a copy made in the Error handler, so they show whatever state the library
            ' holds at the moment of reading.
            Return ElrezoCellReport.ErrorNo
        End Get
    End Property
    ' エラー  メッセージ取得
    Public ReadOnly Property ErrMsg() As String
        Get
            Return ElrezoCellReport.ErrorMessage
        End Get
    End Property
    ' フォント名設定 
    Public WriteOnly Property FontName As String
        Set(value As String)
            ' These setters change the one shared ElrezoCellAttr created in the constructor, not
            ' a cell picked by name or position. Values stay on that object between calls until
            ' they are set again. For a particular cell, use the SetPos or SetCell forms, which go
            ' through that cell's Attr.
            ElrezoCellAttr.FontName = value
        End Set
    End Property
    ' フォントサイズ設定 
    Public WriteOnly Property FontPoint As Double
        Set(value As Double)
            ' FontPoint and the other parameterless setters below follow FontName: each writes one
            ' property of the shared ElrezoCellAttr and has no getter.
            ElrezoCellAttr.FontPoint = value
        End Set
    End Property
    ' フォントスタイル設定 
    Public WriteOnly Property FontStyle As AdvanceSoftware.VBReport.FontStyle
        Set(value As AdvanceSoftware.VBReport.FontStyle)
            ElrezoCellAttr.FontStyle = value
        End Set
    End Property
    ' 下線設定 
    Public WriteOnly Property FontULine As AdvanceSoftware.VBReport.FontULine
        Set(value As AdvanceSoftware.VBReport.FontULine)
            ElrezoCellAttr.FontULine = value
        End Set
    End Property
    ' 表示書式設定 
    Public WriteOnly Property Format As String
        Set(value As String)
            ElrezoCellAttr.Format = value
        End Set
    End Property
    ' 水平配置設定 
    Public WriteOnly Property HorizontalAlignment As AdvanceSoftware.VBReport.HorizontalAlignment
        Set(value As AdvanceSoftware.VBReport.HorizontalAlignment)
            ElrezoCellAttr.HorizontalAlignment = value
        End Set
    End Property
    ' 垂直配置設定 
    Public WriteOnly Property VerticalAlignment As AdvanceSoftware.VBReport.VerticalAlignment
        Set(value As AdvanceSoftware.VBReport.VerticalAlignment)
            ElrezoCellAttr.VerticalAlignment = value
        End Set
    End Property
    ' 方向設定 
    Public WriteOnly Property Orientation As AdvanceSoftware.VBReport.Orientation
        Set(value As AdvanceSoftware.VBReport.Orientation)
            ElrezoCellAttr.Orientation = value
        End Set
    End Property
    ' 縮小して全体表示設定 
    Public WriteOnly Property ShrinkToFit As Boolean
        Set(value As Boolean)
            ElrezoCellAttr.ShrinkToFit = value
        End Set
    End Property
    ' 折り返して全体表示設定 
    Public WriteOnly Property WrapText As Boolean
        Set(value As Boolean)
            ElrezoCellAttr.WrapText = value
        End Set
    End Property
    ' セル結合設定 
    Public WriteOnly Property MergeCells As Boolean
        Set(value As Boolean)
            ElrezoCellAttr.MergeCells = value
        End Set
    End Property
    ' 背景色設定 
    Public WriteOnly Property BackColor As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ' BackColor and ForeColor map to BackColor2 and ForeColor2 on the shared
            ' ElrezoCellAttr. These are the same xlColor properties that the SetPos and SetCell
            ' colour forms write on a single cell's Attr.
            ElrezoCellAttr.BackColor2 = value
        End Set
    End Property
    ' 文字色設定 
    Public WriteOnly Property ForeColor As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ElrezoCellAttr.ForeColor2 = value
        End Set
    End Property
    ' 色パターン設定 
    Public WriteOnly Property Pattern As AdvanceSoftware.VBReport.Pattern
        Set(value As AdvanceSoftware.VBReport.Pattern)
            ElrezoCellAttr.Pattern = value
        End Set
    End Property
    ' テキストボックス文字サイズ設定（単位:Point) 
    Public WriteOnly Property TextBoxFontPoint As System.Double
        Set(value As System.Double)
            ' Like the CellAttr setters, the Drawing setters write to the one shared
            ' ElrezoDrawing. A value set here stays on that object for later AddImage,
            ' XlsxAddLine and XlsxAddTextBox calls through it until it is set again.
            ElrezoDrawing.FontPoint = value
        End Set
    End Property
    ' 線の線種設定 
    Public WriteOnly Property LineStyle As AdvanceSoftware.VBReport.LineStyle
        Set(value As AdvanceSoftware.VBReport.LineStyle)
            ' LineStyle and LineWeight stay set on ElrezoDrawing for later line and shape calls
            ' made through it. LineWeight is passed as a Double without any range check.
            ElrezoDrawing.LineStyle = value
        End Set
    End Property
    ' 線の太さ設定（単位：ポイント） 
    Public WriteOnly Property LineWeight As System.Double
        Set(value As System.Double)
            ElrezoDrawing.LineWeight = value
        End Set
    End Property
    ' EXCELの場合の図形、テキストボックス、線の塗りつぶし色設定 
    Public WriteOnly Property XlsFillColor As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ' The Xls colour pair writes FillColor2 and LineColor2 as xlColor values, while the
            ' Xlsx pair below writes FillColor and LineColor as System.Drawing.Color. Both pairs
            ' target the same ElrezoDrawing, and setting one pair does not clear the other in this
            ' class.
            ElrezoDrawing.FillColor2 = value
        End Set
    End Property
    ' EXCELの場合の図形、テキストボックス、線の線色設定 
    Public WriteOnly Property XlsLineColor As AdvanceSoftware.VBReport.xlColor
        Set(value As AdvanceSoftware.VBReport.xlColor)
            ElrezoDrawing.LineColor2 = value
        End Set
    End Property
    ' XLSXの場合の図形、テキストボックス、線の塗りつぶし色設定 
    Public WriteOnly Property XlsxFillColor As System.Drawing.Color
        Set(value As System.Drawing.Color)
            ' Takes a System.Drawing.Color, so named and ARGB colours can be passed directly
            ' without converting to xlColor.
            ElrezoDrawing.FillColor = value
        End Set
    End Property
    ' XLSXの場合の図形、テキストボックス、線の線色設定 
    Public WriteOnly Property XlsxLineColor As System.Drawing.Color
        Set(value As System.Drawing.Color)
            ElrezoDrawing.LineColor = value
        End Set
    End Property
    Public Enum ENM_XLSMODE As Integer
        Xls = 0       'Excel97→２００３
        Xlsx = 1      'Excel2007以降専用
    End Enum

    ''' <summary>
    ''' The mode arrives as an Integer, not as ENM_INSERTMODE, so any number compiles. The values 0,
    ''' 1, 2 and 4 map to the library value with the same name. Anything else, such as -1 or 8,
    ''' falls through the Select Case without touching ElrezoCellReport.VarInsertMode. Calling with
    ''' no argument uses All.
    ''' </summary>
    Public Sub VarInsertMode(Optional ByVal InsertMode As Integer = ENM_INSERTMODE.All)

        Select Case InsertMode
            Case ENM_INSERTMODE.All     '常に挿入
                ElrezoCellReport.VarInsertMode = AdvanceSoftware.VBReport.VarInsertMode.All
            Case ENM_INSERTMODE.InvalidAnswer '無効時は文字列入力
                ElrezoCellReport.VarInsertMode = AdvanceSoftware.VBReport.VarInsertMode.InvalidAnswer
            Case ENM_INSERTMODE.InvalidTextBox '無効時はカーソル移動
                ElrezoCellReport.VarInsertMode = AdvanceSoftware.VBReport.VarInsertMode.InvalidTextBox
            Case ENM_INSERTMODE.InvalidCellText '無効時は空白セル入力
                ElrezoCellReport.VarInsertMode = AdvanceSoftware.VBReport.VarInsertMode.InvalidCellText
        End Select

    End Sub
    ''' <summary>
    ''' Overrides the ExcelMode = False set in the constructor. The value goes straight to
    ''' ElrezoCellReport.ExcelMode and can be switched again with another call.
    ''' </summary>
    Public Sub ExcelMode(ByVal blnExcelMode As Boolean)
        ElrezoCellReport.ExcelMode = blnExcelMode
    End Sub
    '-----------------------------------------------------------------------------------
    ' CellReport開始処理　パターン①
    '                      運用は①②③④⑤で使われる
    '-----------------------------------------------------------------------------------
    Public Sub FileName()
        ' Takes no argument: the file name comes from strDesignFilePath as it stands at call time,
        ' which is the constructor's path unless the field has been reassigned.
        ElrezoCellReport.FileName = strDesignFilePath
    End Sub
    Public Sub SheetName(ByVal strSheetName As String)
        ' Sheet name and page information go straight to the report. This class keeps no copy, so
        ' calling again replaces the earlier value.
        ElrezoCellReport.SheetName = strSheetName
    End Sub
    Public Sub PageInfo(ByVal strPageInfo As String)
        ElrezoCellReport.PageInfo = strPageInfo
    End Sub
    ''' <summary>
    ''' Wraps Report.Start. This class enforces no order among the Report, Page and Document calls,
    ''' so the sequence the library expects is left to the caller.
    ''' </summary>
    Public Sub ReportStart()
        ' デザイン開始
        ElrezoCellReport.Report.Start()
    End Sub
    '--------------------------------------------------------------
    'デザイン名サブルーチン作成②
    '--------------------------------------------------------------
    Public Sub ReportFile()
        ElrezoCellReport.Report.File()
    End Sub
    '--------------------------------------------------------------
    'デザイン名サブルーチン作成③
    '--------------------------------------------------------------
    Public Sub ReportEmbed(ByVal stmForm As System.IO.Stream)
        ' The stream is handed to Report.Embed unchanged. Nothing in this class reads, rewinds or
        ' closes it, so its position and lifetime stay with the caller.
        ElrezoCellReport.Report.Embed(stmForm)
    End Sub
    '--------------------------------------------------------------
    'デザイン名サブルーチン作成④
    '--------------------------------------------------------------
    Public Sub ReportEmbed(ByVal bytForm As Byte())
        ' Byte-array form of Embed. The array is passed as given, with no copy or length check
        ' here.
        ElrezoCellReport.Report.Embed(bytForm)
    End Sub
    '--------------------------------------------------------------
    'デザイン名サブルーチン作成⑤
    '--------------------------------------------------------------
    Public Sub PageStart()
        ' No-argument form. Unlike the overload below, it does not reset p_TotalPageCount, so the
        ' field keeps the total from the last PageEnd until PageEnd runs again.
        ElrezoCellReport.Page.Start()
    End Sub
    Public Sub PageStart(ByVal strSheetName As String, ByVal strPage As String)
        ElrezoCellReport.Page.Start(strSheetName, strPage)
        ' The reset happens after Page.Start returns, so if Page.Start throws, the previous total
        ' is kept. For example, after a run that ended with 3 pages, the field reads 0 from here
        ' until the next PageEnd writes the new total.
        p_TotalPageCount = 0
    End Sub
    Public Sub PageRepeat(ByVal intRowNo As Integer)
        ' Both PageRepeat overloads forward to Page.Repeat, and the second also passes
        ' intRowCount. Neither one touches p_TotalPageCount.
        ElrezoCellReport.Page.Repeat(intRowNo)
    End Sub
    Public Sub PageRepeat(ByVal intRowNo As Integer, ByVal intRowCount As Integer)
        ElrezoCellReport.Page.Repeat(intRowNo, intRowCount)
    End Sub
    Public Sub PageNext()
        '改頁無しでページを切り替える
        ElrezoCellReport.Page.Next()
    End Sub
    '--------------------------------------------------------------
    'デザイン名サブルーチン作成⑥　offset
    '--------------------------------------------------------------
    Public Sub PageNext(ByVal blnPageBreak As Boolean)
        ' Passes blnPageBreak straight to Page.Next. The no-argument overload above calls
        ' Page.Next with no flag at all, so it gets whatever the library's parameterless Next
        ' does.
        ElrezoCellReport.Page.Next(blnPageBreak)
    End Sub
    Public Sub PageEnd()
        ElrezoCellReport.Page.End()
        ' Copied from Page.TotalCount right after Page.End, so the field matches the library's
        ' count at that moment. Before this call it holds 0 or the previous run's total.
        p_TotalPageCount = ElrezoCellReport.Page.TotalCount
    End Sub
    Public Sub ReportEnd()
        ' ReportEnd does not update p_TotalPageCount; the page total is taken only in PageEnd.
        ElrezoCellReport.Report.End()
    End Sub
    Public Function GetCellValue(ByVal strCellName As String) As Object
        ' Returns the cell's Value as Object with no conversion, so the caller has to cast it to
        ' the expected type.
        Return ElrezoCellReport.Cell(strCellName).Value
    End Function
    Public Function GetCellValue(ByVal strCellName As String, ByVal intOffsetX As Integer, ByVal intOffsetY As Integer) As Object
        Return ElrezoCellReport.Cell(strCellName, intOffsetX, intOffsetY).Value
    End Function
    Public Function GetPosValue(ByVal sx As Integer, ByVal sy As Integer) As Object
        ' Only a single-cell Pos read is offered for values; there is no range overload.
        Return ElrezoCellReport.Pos(sx, sy).Value
    End Function
    Public Sub SetCellValue(ByVal strCellName As String, ByVal objValue As Object)
        ' Mind the argument order: SetCellValue takes the value before the offsets, as (name,
        ' value, x, y), while GetCellValue, SetCellClear and the offset SetCell properties take
        ' the offsets right after the name.
        ElrezoCellReport.Cell(strCellName).Value = objValue
    End Sub
    Public Sub SetCellValue(ByVal strCellName As String, ByVal objValue As Object, ByVal intOffsetX As Integer, ByVal intOffsetY As Integer)
        ' Example: SetCellValue("Total", 120, 0, 2) writes 120 to Cell("Total", 0, 2), the same
        ' cell that GetCellValue("Total", 0, 2) reads.
        ElrezoCellReport.Cell(strCellName, intOffsetX, intOffsetY).Value = objValue
    End Sub
    Public Sub SetPosValue(ByVal sx As Integer, ByVal sy As Integer, ByVal objValue As Object)
        ' Coordinate write with the arguments ordered (sx, sy, value), the value last.
        ElrezoCellReport.Pos(sx, sy).Value = objValue
    End Sub
    ' セルクリア　セル名称指定
    Public Sub SetCellClear(ByVal cell As String)
        ' Clear with no mode uses the library's parameterless Clear. The overloads that take a
        ' CellClearMode pass it on to choose what is cleared.
        ElrezoCellReport.Cell(cell).Clear()
    End Sub

    ' セルクリア　セル名称＋オフセット指定
    Public Sub SetCellClear(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer)
        ElrezoCellReport.Cell(cell, cx, cy).Clear()
    End Sub

    ' セルクリア　セル名称指定
    Public Sub SetCellClear(ByVal cell As String, ByVal cellClearMode As AdvanceSoftware.VBReport.CellClearMode)
        ElrezoCellReport.Cell(cell).Clear(cellClearMode)
    End Sub

    ' セルクリア　セル名称＋オフセット指定
    Public Sub SetCellClear(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal cellClearMode As AdvanceSoftware.VBReport.CellClearMode)
        ElrezoCellReport.Cell(cell, cx, cy).Clear(cellClearMode)
    End Sub


    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal image As System.Drawing.Image)
        ' Image placement on a named cell uses that cell's own Drawing, not the shared
        ' ElrezoDrawing, so the line, fill and font values set through this class's Drawing
        ' properties are not applied to it by this code.
        ElrezoCellReport.Cell(cell).Drawing.AddImage(image)
    End Sub
    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal image As System.Drawing.Image, ByVal width As System.Double, ByVal height As System.Double)
        ' Width and height are Doubles, and integer literals widen to them, so
        ' SetCellAddImage("Logo", img, 100, 50) binds to this overload.
        ElrezoCellReport.Cell(cell).Drawing.AddImage(image, width, height)
    End Sub
    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal image As System.Drawing.Image, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ' The four offsets are forwarded in the order sxoff, syoff, exoff, eyoff. How they
        ' position the image is decided by the library.
        ElrezoCellReport.Cell(cell).Drawing.AddImage(image, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal image As System.Drawing.Image, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ' Offsets come before width and height. All six are Doubles, so the compiler cannot catch
        ' values passed in the wrong order.
        ElrezoCellReport.Cell(cell).Drawing.AddImage(image, sxoff, syoff, exoff, eyoff, width, height)
    End Sub


    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal image As System.Drawing.Image)
        ' The offset forms put the Integer pair cx, cy right after the name and before the image,
        ' and that position is how overload resolution tells them apart from the size forms.
        ' SetCellAddImage("Logo", 0, 3, img) is an offset call, while SetCellAddImage("Logo", img,
        ' 0, 3) is a size call.
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(image)
    End Sub
    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal image As System.Drawing.Image, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(image, width, height)
    End Sub
    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal image As System.Drawing.Image, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(image, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal image As System.Drawing.Image, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(image, sxoff, syoff, exoff, eyoff, width, height)
    End Sub


    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal metafile As System.Drawing.Imaging.Metafile)
        ' Metafile derives from System.Drawing.Image, so a Metafile argument binds to these more
        ' specific overloads and reaches the library's Metafile form of AddImage rather than the
        ' Image form.
        ElrezoCellReport.Cell(cell).Drawing.AddImage(metafile)
    End Sub
    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Cell(cell).Drawing.AddImage(metafile, width, height)
    End Sub
    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Cell(cell).Drawing.AddImage(metafile, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Cell(cell).Drawing.AddImage(metafile, sxoff, syoff, exoff, eyoff, width, height)
    End Sub


    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal metafile As System.Drawing.Imaging.Metafile)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(metafile)
    End Sub
    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(metafile, width, height)
    End Sub
    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(metafile, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(metafile, sxoff, syoff, exoff, eyoff, width, height)
    End Sub


    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal fileName As System.String)
        ' The string overloads pass a file name to AddImage untouched. No existence check or path
        ' resolution is done here.
        ElrezoCellReport.Cell(cell).Drawing.AddImage(fileName)
    End Sub
    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal fileName As System.String, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Cell(cell).Drawing.AddImage(fileName, width, height)
    End Sub
    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal fileName As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Cell(cell).Drawing.AddImage(fileName, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル名称指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal fileName As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Cell(cell).Drawing.AddImage(fileName, sxoff, syoff, exoff, eyoff, width, height)
    End Sub

    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal fileName As System.String)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(fileName)
    End Sub
    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal fileName As System.String, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(fileName, width, height)
    End Sub
    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal fileName As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(fileName, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル名称＋オフセット指定
    Public Sub SetCellAddImage(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal fileName As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Cell(cell, cx, cy).Drawing.AddImage(fileName, sxoff, syoff, exoff, eyoff, width, height)
    End Sub
    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal image As System.Drawing.Image)
        ' The coordinate forms mirror the name forms: Pos(sx, sy) chooses the cell, and that
        ' cell's Drawing receives the image.
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(image)
    End Sub
    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal image As System.Drawing.Image, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(image, width, height)
    End Sub
    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal image As System.Drawing.Image, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(image, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal image As System.Drawing.Image, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(image, sxoff, syoff, exoff, eyoff, width, height)
    End Sub

    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal image As System.Drawing.Image)
        ' The range forms put four Integer indices before the image. The image's position among
        ' the arguments separates the size form SetPosAddImage(0, 0, img, 40, 20) from the range
        ' form SetPosAddImage(0, 0, 4, 2, img).
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(image)
    End Sub
    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal image As System.Drawing.Image, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(image, width, height)
    End Sub
    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal image As System.Drawing.Image, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(image, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal image As System.Drawing.Image, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(image, sxoff, syoff, exoff, eyoff, width, height)
    End Sub


    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal metafile As System.Drawing.Imaging.Metafile)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(metafile)
    End Sub
    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(metafile, width, height)
    End Sub
    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(metafile, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(metafile, sxoff, syoff, exoff, eyoff, width, height)
    End Sub

    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal metafile As System.Drawing.Imaging.Metafile)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(metafile)
    End Sub
    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(metafile, width, height)
    End Sub
    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(metafile, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal metafile As System.Drawing.Imaging.Metafile, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(metafile, sxoff, syoff, exoff, eyoff, width, height)
    End Sub


    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal fileName As System.String)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(fileName)
    End Sub
    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal fileName As System.String, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(fileName, width, height)
    End Sub
    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal fileName As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(fileName, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル座標指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal fileName As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy).Drawing.AddImage(fileName, sxoff, syoff, exoff, eyoff, width, height)
    End Sub

    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal fileName As System.String)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(fileName)
    End Sub
    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal fileName As System.String, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(fileName, width, height)
    End Sub
    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal fileName As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(fileName, sxoff, syoff, exoff, eyoff)
    End Sub
    ' 図形配置　セル範囲指定
    Public Sub SetPosAddImage(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal fileName As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Drawing.AddImage(fileName, sxoff, syoff, exoff, eyoff, width, height)
    End Sub
    ' 外枠（ＢＯＸ）　セル名称指定
    Public Sub SetCellBox(ByVal cell As String, ByVal boxType As AdvanceSoftware.VBReport.BoxType, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ' Draws a box border with the given BoxType, BorderStyle and xlColor on the named cell's
        ' Attr. The shared ElrezoCellAttr is not involved.
        ElrezoCellReport.Cell(cell).Attr.Box(boxType, lineStyle, color)
    End Sub

    ' 外枠（ＢＯＸ）　セル名称＋オフセット指定
    Public Sub SetCellBox(ByVal cell As String, ByVal cx As Integer, ByVal cy As Integer, ByVal boxType As AdvanceSoftware.VBReport.BoxType, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        '※VBRセルアドレスは0開始
        ElrezoCellReport.Cell(cell, cx, cy).Attr.Box(boxType, lineStyle, color)
    End Sub

    ' 外枠（ＢＯＸ）　セル範囲指定
    Public Sub SetPosBox(ByVal sx As Integer, ByVal sy As Integer, ByVal boxType As AdvanceSoftware.VBReport.BoxType, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ' Single-cell overload: only Pos(sx, sy) is boxed. Ranges go through the four-index
        ' overload.
        ElrezoCellReport.Pos(sx, sy).Attr.Box(boxType, lineStyle, color)
    End Sub

    ' 外枠（ＢＯＸ）　セル範囲指定
    Public Sub SetPosBox(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal boxType As AdvanceSoftware.VBReport.BoxType, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        '※VBRセルアドレスは0開始
        ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.Box(boxType, lineStyle, color)
    End Sub

    ' 下枠罫線　セル座標指定
    Public Sub SetPosLineBottom(ByVal sx As Integer, ByVal sy As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ' The bottom, left, right and top borders and the two Up variants each come as a one-cell
        ' form and a range form. Both end in the same BorderStyle and xlColor pair and forward to
        ' the matching Line method of the addressed Attr.
        ElrezoCellReport.Pos(sx, sy).Attr.LineBottom(lineStyle, color)
    End Sub

    ' 下枠罫線　セル範囲指定
    Public Sub SetPosLineBottom(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.LineBottom(lineStyle, color)
    End Sub

    ' 左枠罫線　セル座標指定
    Public Sub SetPosLineLeft(ByVal sx As Integer, ByVal sy As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy).Attr.LineLeft(lineStyle, color)
    End Sub

    ' 左枠罫線　セル範囲指定
    Public Sub SetPosLineLeft(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.LineLeft(lineStyle, color)
    End Sub

    ' 左上斜め罫線　セル座標指定
    Public Sub SetPosLineLeftUp(ByVal sx As Integer, ByVal sy As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy).Attr.LineLeftUp(lineStyle, color)
    End Sub

    ' 左上斜め罫線　セル範囲指定
    Public Sub SetPosLineLeftUp(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.LineLeftUp(lineStyle, color)
    End Sub

    ' 右枠罫線　セル座標指定
    Public Sub SetPosLineRight(ByVal sx As Integer, ByVal sy As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy).Attr.LineRight(lineStyle, color)
    End Sub

    ' 右枠罫線　セル範囲指定
    Public Sub SetPosLineRight(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.LineRight(lineStyle, color)
    End Sub

    ' 右上斜め罫線　セル座標指定
    Public Sub SetPosLineRightUp(ByVal sx As Integer, ByVal sy As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy).Attr.LineRightUp(lineStyle, color)
    End Sub

    ' 右上斜め罫線　セル範囲指定
    Public Sub SetPosLineRightUp(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.LineRightUp(lineStyle, color)
    End Sub

    ' 上　枠罫線　セル座標指定
    Public Sub SetPosLineTop(ByVal sx As Integer, ByVal sy As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy).Attr.LineTop(lineStyle, color)
    End Sub

    ' 上　枠罫線　セル範囲指定
    Public Sub SetPosLineTop(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)
        ElrezoCellReport.Pos(sx, sy, ex, ey).Attr.LineTop(lineStyle, color)
    End Sub

    Public Function VarCheck(ByVal strVarName As String) As Boolean
        ' Returns the library's answer for strVarName unchanged. Nothing is cached, so each call
        ' asks ElrezoCellReport again.
        Return ElrezoCellReport.VarCheck(strVarName)
    End Function

    Public Function GetVarNamePos(ByVal strVarName As String, ByVal intPoint As Integer) As System.Drawing.Point
        ' Both strVarName and intPoint go to GetVarNamePos as given, and the resulting
        ' System.Drawing.Point is returned unchanged.
        Return ElrezoCellReport.GetVarNamePos(strVarName, intPoint)
    End Function
    '-------------------------------------------------------------------------------
    ' セル　セル名称指定　属性
    '-------------------------------------------------------------------------------
    Public Function Cell(ByVal CellName As String) As AdvanceSoftware.VBReport.Cell
        ' Hands out the library's Cell object itself, so changes made through the returned object
        ' act on the report directly, with no involvement of this class.
        Return ElrezoCellReport.Cell(CellName)
    End Function

    '-------------------------------------------------------------------------------
    ' セル　セル名称+オフセット指定　属性
    '-------------------------------------------------------------------------------
    Public Function Cell(ByVal CellName As String, ByVal cx As Integer, ByVal cy As Integer) As AdvanceSoftware.VBReport.Cell
        Return ElrezoCellReport.Cell(CellName, cx, cy)
    End Function

    '-------------------------------------------------------------------------------
    ' セル　セル座標指定　属性
    '-------------------------------------------------------------------------------
    Public Function Pos(ByVal sx As Integer, ByVal sy As Integer) As AdvanceSoftware.VBReport.Cell
        ' Gives the same Pos lookup that the SetPos members use, so code holding the returned
        ' object can make several settings without calling Pos again.
        Return ElrezoCellReport.Pos(sx, sy)
    End Function

    '-------------------------------------------------------------------------------
    ' セル　セル範囲指定　属性
    '-------------------------------------------------------------------------------
    Public Function Pos(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer) As AdvanceSoftware.VBReport.Cell
        Return ElrezoCellReport.Pos(sx, sy, ex, ey)
    End Function

    '-------------------------------------------------------------------------------
    ' 外枠（ＢＯＸ）
    '-------------------------------------------------------------------------------
    Public Sub Box(ByVal boxType As AdvanceSoftware.VBReport.BoxType, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)

        ' 枠罫線
        ElrezoCellAttr.Box(boxType, lineStyle, color)

    End Sub
    ''' <summary>
    ''' 下枠罫線
    ''' </summary>
    ''' <param name="lineStyle"></param>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    Public Sub LineBottom(ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)

        ' 枠罫線
        ElrezoCellAttr.LineBottom(lineStyle, color)
    End Sub
    ''' <summary>
    ''' 左枠罫線
    ''' </summary>
    ''' <param name="lineStyle"></param>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    Public Sub LineLeft(ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)

        ' 枠罫線
        ElrezoCellAttr.LineLeft(lineStyle, color)
    End Sub
    ''' <summary>
    ''' 左上斜め罫線
    ''' </summary>
    ''' <param name="lineStyle"></param>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    Public Sub LineLeftUp(ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)

        ' 枠罫線
        ElrezoCellAttr.LineLeftUp(lineStyle, color)
    End Sub
    ''' <summary>
    ''' 右枠罫線
    ''' </summary>
    ''' <param name="lineStyle"></param>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    Public Sub LineRight(ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)

        ' 枠罫線
        ElrezoCellAttr.LineRight(lineStyle, color)
    End Sub
    ''' <summary>
    ''' 右上斜め罫線
    ''' </summary>
    ''' <param name="lineStyle"></param>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    Public Sub LineRightUp(ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)

        ' 枠罫線
        ElrezoCellAttr.LineRightUp(lineStyle, color)
    End Sub
    ''' <summary>
    ''' 上枠罫線
    ''' </summary>
    ''' <param name="lineStyle"></param>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    Public Sub LineTop(ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As AdvanceSoftware.VBReport.xlColor)

        ' 枠罫線
        ElrezoCellAttr.LineTop(lineStyle, color)

    End Sub
    ''' <summary>
    ''' Same target as Box, the shared ElrezoCellAttr, but the colour is a System.Drawing.Color
    ''' instead of an xlColor. The overload is chosen by the colour's type.
    ''' </summary>
    Public Sub XlsxBox(ByVal boxType As AdvanceSoftware.VBReport.BoxType, ByVal lineStyle As AdvanceSoftware.VBReport.BorderStyle, ByVal color As System.Drawing.Color)

        ' 枠罫線
        ElrezoCellAttr.Box(boxType, lineStyle, color)

    End Sub
    '-------------------------------------------------------------------------------
    ' 行のクリア
    '-------------------------------------------------------------------------------
    Public Sub RowClear(ByVal sy As Integer)
        ' Row and column edits forward directly to ElrezoCellReport. The one-argument forms use
        ' the library's single-argument call, and the count forms pass the count on. None of them
        ' changes p_TotalPageCount or any other field of this class.
        ElrezoCellReport.RowClear(sy)
    End Sub

    '-------------------------------------------------------------------------------
    ' 行のクリア
    '-------------------------------------------------------------------------------
    Public Sub RowClear(ByVal sy As Integer, ByVal count As Integer)
        ElrezoCellReport.RowClear(sy, count)
    End Sub

    '-------------------------------------------------------------------------------
    ' 行の挿入
    '-------------------------------------------------------------------------------
    Public Sub RowInsert(ByVal sy As Integer)
        ' This class keeps no coordinate map, so after RowInsert or RowDelete it does not adjust
        ' any fixed sx or sy values that a caller uses elsewhere.
        ElrezoCellReport.RowInsert(sy)
    End Sub

    '-------------------------------------------------------------------------------
    ' 行の挿入
    '-------------------------------------------------------------------------------
    Public Sub RowInsert(ByVal sy As Integer, ByVal count As Integer)
        ElrezoCellReport.RowInsert(sy, count)
    End Sub

    '-------------------------------------------------------------------------------
    ' 行の削除
    '-------------------------------------------------------------------------------
    Public Sub RowDelete(ByVal sy As Integer)
        ' A count of rows starting at sy is passed on as given, with no check here that the count
        ' is positive.
        ElrezoCellReport.RowDelete(sy)
    End Sub

    '-------------------------------------------------------------------------------
    ' 行の削除
    '-------------------------------------------------------------------------------
    Public Sub RowDelete(ByVal sy As Integer, ByVal count As Integer)
        ElrezoCellReport.RowDelete(sy, count)
    End Sub

    '-------------------------------------------------------------------------------
    ' 行のコピー
    '-------------------------------------------------------------------------------
    Public Sub RowCopy(ByVal sy As Integer)
        ' RowCopy has a one-argument form and a form with a destination dy; both forward without
        ' any further state kept here.
        ElrezoCellReport.RowCopy(sy)
    End Sub

    '-------------------------------------------------------------------------------
    ' 行のコピー
    '-------------------------------------------------------------------------------
    Public Sub RowCopy(ByVal sy As Integer, ByVal dy As Integer)
        ElrezoCellReport.RowCopy(sy, dy)
    End Sub

    '-------------------------------------------------------------------------------
    ' コピーセルの貼り付け
    '-------------------------------------------------------------------------------
    Public Sub RowInsertCopied(ByVal sy As Integer)
        ' RowInsertCopied and RowPaste receive only a target row and no source, so what they
        ' insert or paste is not chosen by this class.
        ElrezoCellReport.RowInsertCopied(sy)
    End Sub

    '-------------------------------------------------------------------------------
    ' コピーセルの貼り付け
    '-------------------------------------------------------------------------------
    Public Sub RowInsertCopied(ByVal sy As Integer, ByVal count As Integer)
        ElrezoCellReport.RowInsertCopied(sy, count)
    End Sub

    '-------------------------------------------------------------------------------
    ' コピーセルの貼り付け
    '-------------------------------------------------------------------------------
    Public Sub RowPaste(ByVal dy As Integer)
        ElrezoCellReport.RowPaste(dy)
    End Sub

    '-------------------------------------------------------------------------------
    ' 列のクリア
    '-------------------------------------------------------------------------------
    Public Sub ColumnClear(ByVal sx As Integer)
        ' The column operations mirror the row ones one for one, with sx and dx in place of sy and
        ' dy.
        ElrezoCellReport.ColumnClear(sx)
    End Sub

    '-------------------------------------------------------------------------------
    ' 列のクリア
    '-------------------------------------------------------------------------------
    Public Sub ColumnClear(ByVal sx As Integer, ByVal count As Integer)
        ElrezoCellReport.ColumnClear(sx, count)
    End Sub

    '-------------------------------------------------------------------------------
    ' 列の挿入
    '-------------------------------------------------------------------------------
    Public Sub ColumnInsert(ByVal sx As Integer)
        ElrezoCellReport.ColumnInsert(sx)
    End Sub

    '-------------------------------------------------------------------------------
    ' 列の挿入
    '-------------------------------------------------------------------------------
    Public Sub ColumnInsert(ByVal sx As Integer, ByVal count As Integer)
        ElrezoCellReport.ColumnInsert(sx, count)
    End Sub

    '-------------------------------------------------------------------------------
    ' 列の削除
    '-------------------------------------------------------------------------------
    Public Sub ColumnDelete(ByVal sx As Integer)
        ElrezoCellReport.ColumnDelete(sx)
    End Sub

    '-------------------------------------------------------------------------------
    ' 列の削除
    '-------------------------------------------------------------------------------
    Public Sub ColumnDelete(ByVal sx As Integer, ByVal count As Integer)
        ElrezoCellReport.ColumnDelete(sx, count)
    End Sub

    '-------------------------------------------------------------------------------
    ' 列のコピー
    '-------------------------------------------------------------------------------
    Public Sub ColumnCopy(ByVal sx As Integer)
        ElrezoCellReport.ColumnCopy(sx)
    End Sub

    '-------------------------------------------------------------------------------
    ' 列のコピー
    '-------------------------------------------------------------------------------
    Public Sub ColumnCopy(ByVal sx As Integer, ByVal dx As Integer)
        ElrezoCellReport.ColumnCopy(sx, dx)
    End Sub

    '-------------------------------------------------------------------------------
    ' コピーセルの貼り付け
    '-------------------------------------------------------------------------------
    Public Sub ColumnInsertCopied(ByVal sx As Integer)
        ElrezoCellReport.ColumnInsertCopied(sx)
    End Sub

    '-------------------------------------------------------------------------------
    ' コピーセルの貼り付け
    '-------------------------------------------------------------------------------
    Public Sub ColumnInsertCopied(ByVal sx As Integer, ByVal count As Integer)
        ElrezoCellReport.ColumnInsertCopied(sx, count)
    End Sub

    '-------------------------------------------------------------------------------
    ' コピーセルの貼り付け
    '-------------------------------------------------------------------------------
    Public Sub ColumnPaste(ByVal dx As Integer)
        ElrezoCellReport.ColumnPaste(dx)
    End Sub

    '-------------------------------------------------------------------------------
    ' 配置情報の初期化
    '-------------------------------------------------------------------------------
    Public Sub Init()
        ' Calls Init on the shared ElrezoDrawing only. Cell attributes in ElrezoCellAttr are not
        ' touched.
        ElrezoDrawing.Init()
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal image As System.Drawing.Image)
        ' AddImage without a cell address works through the shared ElrezoDrawing rather than a
        ' cell's Drawing. Its argument patterns match SetCellAddImage: image only, width and
        ' height, four offsets, or four offsets plus width and height.
        ElrezoDrawing.AddImage(image)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal image As System.Drawing.Image, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoDrawing.AddImage(image, width, height)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal image As System.Drawing.Image, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoDrawing.AddImage(image, sxoff, syoff, exoff, eyoff)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal image As System.Drawing.Image, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoDrawing.AddImage(image, sxoff, syoff, exoff, eyoff, width, height)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal metafile As System.Drawing.Imaging.Metafile)
        ' As with the cell forms, Metafile arguments bind to these overloads rather than the Image
        ' ones.
        ElrezoDrawing.AddImage(metafile)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal metafile As System.Drawing.Imaging.Metafile, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoDrawing.AddImage(metafile, width, height)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal metafile As System.Drawing.Imaging.Metafile, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoDrawing.AddImage(metafile, sxoff, syoff, exoff, eyoff)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal metafile As System.Drawing.Imaging.Metafile, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoDrawing.AddImage(metafile, sxoff, syoff, exoff, eyoff, width, height)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal fileName As System.String)
        ' The file-name overloads pass the string straight to ElrezoDrawing.AddImage, with no
        ' check here.
        ElrezoDrawing.AddImage(fileName)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal fileName As System.String, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoDrawing.AddImage(fileName, width, height)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal fileName As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoDrawing.AddImage(fileName, sxoff, syoff, exoff, eyoff)
    End Sub

    '-------------------------------------------------------------------------------
    ' 図形の配置
    '-------------------------------------------------------------------------------
    Public Sub AddImage(ByVal fileName As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoDrawing.AddImage(fileName, sxoff, syoff, exoff, eyoff, width, height)
    End Sub


    '-------------------------------------------------------------------------------
    '線の配置
    '-------------------------------------------------------------------------------
    Public Sub XlsxAddLine(ByVal type As AdvanceSoftware.VBReport.ShapeType)
        ' Draws through the same ElrezoDrawing whose LineStyle, LineWeight and line colours are
        ' set by the properties above. The width, height and offset arguments follow the same two,
        ' four and six Double pattern as AddImage.
        ElrezoDrawing.AddLine(type)
    End Sub


    '-------------------------------------------------------------------------------
    '線の配置
    '-------------------------------------------------------------------------------
    Public Sub XlsxAddLine(ByVal type As AdvanceSoftware.VBReport.ShapeType, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoDrawing.AddLine(type, width, height)
    End Sub


    '-------------------------------------------------------------------------------
    '線の配置
    '-------------------------------------------------------------------------------
    Public Sub XlsxAddLine(ByVal type As AdvanceSoftware.VBReport.ShapeType, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoDrawing.AddLine(type, sxoff, syoff, exoff, eyoff)
    End Sub


    '-------------------------------------------------------------------------------
    '線の配置
    '-------------------------------------------------------------------------------
    Public Sub XlsxAddLine(ByVal type As AdvanceSoftware.VBReport.ShapeType, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoDrawing.AddLine(type, sxoff, syoff, exoff, eyoff, width, height)
    End Sub

    '-------------------------------------------------------------------------------
    'テキストボックスの配置
    '-------------------------------------------------------------------------------
    Public Sub XlsxAddTextBox(ByVal type As AdvanceSoftware.VBReport.ShapeType, ByVal text As System.String)
        ' TextBoxFontPoint writes FontPoint on this same ElrezoDrawing. The text box overloads
        ' use the two, four and six Double pattern after the text.
        ElrezoDrawing.AddTextBox(type, text)
    End Sub


    '-------------------------------------------------------------------------------
    'テキストボックスの配置
    '-------------------------------------------------------------------------------
    Public Sub XlsxAddTextBox(ByVal type As AdvanceSoftware.VBReport.ShapeType, ByVal text As System.String, ByVal width As System.Double, ByVal height As System.Double)
        ' The text goes to AddTextBox as given, and the ShapeType value chooses the shape.
        ElrezoDrawing.AddTextBox(type, text, width, height)
    End Sub


    '-------------------------------------------------------------------------------
    'テキストボックスの配置
    '-------------------------------------------------------------------------------
    Public Sub XlsxAddTextBox(ByVal type As AdvanceSoftware.VBReport.ShapeType, ByVal text As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double)
        ElrezoDrawing.AddTextBox(type, text, sxoff, syoff, exoff, eyoff)
    End Sub


    '-------------------------------------------------------------------------------
    'テキストボックスの配置
    '-------------------------------------------------------------------------------
    Public Sub XlsxAddTextBox(ByVal type As AdvanceSoftware.VBReport.ShapeType, ByVal text As System.String, ByVal sxoff As System.Double, ByVal syoff As System.Double, ByVal exoff As System.Double, ByVal eyoff As System.Double, ByVal width As System.Double, ByVal height As System.Double)
        ElrezoDrawing.AddTextBox(type, text, sxoff, syoff, exoff, eyoff, width, height)
    End Sub

    '-------------------------------------------------------------------------------
    ' シート名称の設定
    '-------------------------------------------------------------------------------
    Public Sub PageName(ByVal strName As System.String)
        ' Sets Page.Name. Nothing here ties it to SheetName, which writes the report's SheetName
        ' separately.
        ElrezoCellReport.Page.Name = strName
    End Sub
    '-------------------------------------------------------------------------------
    ' 印刷範囲の設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrPrintArea(ByVal sx As Integer, ByVal sy As Integer, ByVal ex As Integer, ByVal ey As Integer)
        ' The four indices go straight to Page.Attr.PrintArea. No ordering check is made, so an sx
        ' greater than ex reaches the library as given.
        ElrezoCellReport.Page.Attr.PrintArea(sx, sy, ex, ey)
    End Sub
    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal PaperKind As System.Drawing.Printing.PaperKind)

        ' The enum-typed PaperKind overloads pass the value straight through. Only the
        ' string-typed overloads further down check a name and fall back to A4.
        ElrezoCellReport.Page.Attr.Size(PaperKind)

    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal Scale As Integer, ByVal PaperKind As System.Drawing.Printing.PaperKind)

        ' Scale-only form: Scale is forwarded unchanged here, including 0, unlike the overloads
        ' that take both an orientation and a scale, which replace 0 with -2.
        ElrezoCellReport.Page.Attr.Size(Scale, PaperKind)

    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal Orientation As AdvanceSoftware.VBReport.PageOrientation, ByVal PaperKind As System.Drawing.Printing.PaperKind)

        ElrezoCellReport.Page.Attr.Size(Orientation, PaperKind)

    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal Orientation As System.String, ByVal PaperKind As System.Drawing.Printing.PaperKind)
        Dim pageorientation As AdvanceSoftware.VBReport.PageOrientation
        ' The orientation text is matched exactly against the two Case strings. Any other text,
        ' including an empty string, Nothing or a value with surrounding spaces, selects
        ' PageOrientation.Auto.
        Select Case Orientation
            Case "横"
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Landscape
            Case "縦"
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Portrait
            Case Else
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Auto
        End Select
        ElrezoCellReport.Page.Attr.Size(pageorientation, PaperKind)
    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal Orientation As AdvanceSoftware.VBReport.PageOrientation, ByVal Scale As Integer, ByVal PaperKind As System.Drawing.Printing.PaperKind)

        ' Only an exact 0 is replaced, by -2, before the call. Any other value, for example 80,
        ' reaches Page.Attr.Size unchanged.
        If Scale = 0 Then Scale = -2
        ElrezoCellReport.Page.Attr.Size(Orientation, Scale, PaperKind)

    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal Orientation As System.String, ByVal Scale As Integer, ByVal PaperKind As System.Drawing.Printing.PaperKind)
        Dim pageorientation As AdvanceSoftware.VBReport.PageOrientation
        Select Case Orientation
            Case "横"
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Landscape
            Case "縦"
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Portrait
            Case Else
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Auto
        End Select
        ' Same 0-to-minus-2 replacement as the enum-orientation overload, applied after the
        ' orientation string has been mapped.
        If Scale = 0 Then Scale = -2
        ElrezoCellReport.Page.Attr.Size(pageorientation, Scale, PaperKind)
    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal PaperKind As System.String)
        ' Starts from the A4 default and replaces it only when the string names a PaperKind
        ' member.
        Dim kind As System.Drawing.Printing.PaperKind = PRT_PAPERKIND_DEFAULT
        ' 存在するか調べます
        If [Enum].IsDefined(GetType(System.Drawing.Printing.PaperKind), PaperKind) Then
            ' Enum.IsDefined with a string checks member names exactly and case-sensitively. "A3"
            ' parses to PaperKind.A3, while "a3", " A3" or a numeric string such as "8" fail the
            ' check and leave A4. A Nothing argument makes IsDefined throw ArgumentNullException,
            ' so unlike the orientation text it does not fall back.
            kind = CType([Enum].Parse(GetType(System.Drawing.Printing.PaperKind), PaperKind), System.Drawing.Printing.PaperKind)
        End If
        ElrezoCellReport.Page.Attr.Size(kind)
    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal Scale As Integer, ByVal PaperKind As System.String)
        ' Scale is passed unchanged here, even 0, because this overload has no orientation. The
        ' paper name goes through the same name check, with A4 as the fallback.
        Dim kind = PRT_PAPERKIND_DEFAULT
        ' 存在するか調べます
        If [Enum].IsDefined(GetType(System.Drawing.Printing.PaperKind), PaperKind) Then
            kind = CType([Enum].Parse(GetType(System.Drawing.Printing.PaperKind), PaperKind), System.Drawing.Printing.PaperKind)
        End If
        ElrezoCellReport.Page.Attr.Size(Scale, kind)
    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal Orientation As AdvanceSoftware.VBReport.PageOrientation, ByVal PaperKind As System.String)
        ' Enum orientation plus paper name: the orientation is used as given, and only the paper
        ' string is checked.
        Dim kind = PRT_PAPERKIND_DEFAULT
        ' 存在するか調べます
        If [Enum].IsDefined(GetType(System.Drawing.Printing.PaperKind), PaperKind) Then
            kind = CType([Enum].Parse(GetType(System.Drawing.Printing.PaperKind), PaperKind), System.Drawing.Printing.PaperKind)
        End If
        ElrezoCellReport.Page.Attr.Size(Orientation, kind)
    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal Orientation As System.String, ByVal PaperKind As System.String)
        ' Both strings are converted: the orientation text to Landscape, Portrait or Auto, and the
        ' paper name to a PaperKind with A4 as the fallback. For example, ("縦", "B5") gives
        ' Portrait and PaperKind.B5, while ("", "b5") gives Auto and A4.
        Dim pageorientation As AdvanceSoftware.VBReport.PageOrientation
        Select Case Orientation
            Case "横"
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Landscape
            Case "縦"
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Portrait
            Case Else
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Auto
        End Select
        Dim kind = PRT_PAPERKIND_DEFAULT
        ' 存在するか調べます
        If [Enum].IsDefined(GetType(System.Drawing.Printing.PaperKind), PaperKind) Then
            kind = CType([Enum].Parse(GetType(System.Drawing.Printing.PaperKind), PaperKind), System.Drawing.Printing.PaperKind)
        End If
        ElrezoCellReport.Page.Attr.Size(pageorientation, kind)
    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal Orientation As AdvanceSoftware.VBReport.PageOrientation, ByVal Scale As Integer, ByVal PaperKind As System.String)

        ' Scale 0 becomes -2 before the paper name is checked. The two steps are independent, so
        ' their order does not change the result.
        If Scale = 0 Then Scale = -2
        Dim kind = PRT_PAPERKIND_DEFAULT
        ' 存在するか調べます
        If [Enum].IsDefined(GetType(System.Drawing.Printing.PaperKind), PaperKind) Then
            kind = CType([Enum].Parse(GetType(System.Drawing.Printing.PaperKind), PaperKind), System.Drawing.Printing.PaperKind)
        End If
        ElrezoCellReport.Page.Attr.Size(Orientation, Scale, kind)
    End Sub

    '-------------------------------------------------------------------------------
    ' 用紙サイズの設定
    '-------------------------------------------------------------------------------
    Public Sub PageAttrSize(ByVal Orientation As System.String, ByVal Scale As Integer, ByVal PaperKind As System.String)
        ' All three inputs are normalised: the orientation text, Scale 0 to -2, and the paper name
        ' with the A4 fallback. For example, ("横", 0, "Letter") reaches Page.Attr.Size as
        ' Landscape, -2 and PaperKind.Letter.
        Dim pageorientation As AdvanceSoftware.VBReport.PageOrientation
        Select Case Orientation
            Case "横"
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Landscape
            Case "縦"
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Portrait
            Case Else
                pageorientation = AdvanceSoftware.VBReport.PageOrientation.Auto
        End Select
        If Scale = 0 Then Scale = -2
        Dim kind = PRT_PAPERKIND_DEFAULT
        ' 存在するか調べます
        If [Enum].IsDefined(GetType(System.Drawing.Printing.PaperKind), PaperKind) Then
            kind = CType([Enum].Parse(GetType(System.Drawing.Printing.PaperKind), PaperKind), System.Drawing.Printing.PaperKind)
        End If
        ElrezoCellReport.Page.Attr.Size(pageorientation, Scale, kind)
    End Sub

    '----------------------------------------------------------------------------------------------
    '文書情報を取得
    '----------------------------------------------------------------------------------------------
    Public Function GetDocument() As AdvanceSoftware.VBReport.Document

        ' Returns ElrezoCellReport.Document as the library holds it, with no copy made in this
        ' class.
        Return ElrezoCellReport.Document

    End Function
    '------------------------------------------------------------------------------------------
    '印刷文書クリア
    '------------------------------------------------------------------------------------------
    Public Sub DocumentClear()
        ' Clear, Close and Save act on ElrezoCellReport.Document, the same object that GetDocument
        ' returns, so a caller holding that object sees the effect of these calls.
        ElrezoCellReport.Document.Clear()
    End Sub
    '============================================================================
    '機能：CloseProcess
    '   　　バッチ連結時文書の閉処理
    '引数:なし
    '戻値:なし
    '============================================================================
    Public Sub DocumentClose()
        ' Close is forwarded on its own, without a clear first. If both are needed, the caller
        ' orders DocumentClear and DocumentClose itself.
        ElrezoCellReport.Document.Close()
    End Sub
    '============================================================================
    '機能：SetDocumentValuesProcess
    '引数：index：設定する情報の対象を指定
    '戻値：なし
    '機能説明:バッチ連結時文書のプロパティ情報を設定する
    '============================================================================
    Public Sub DocumentSave(ByVal intIndex As Integer)
        ' intIndex goes to Document.Save unchanged. This class gives it no meaning and checks no
        ' range.
        ElrezoCellReport.Document.Save(intIndex)
    End Sub
    ''' <summary>
    ''' ExcelバージョンエラーXlsx:表示しない/Xls:表示するエラーを表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ElrezoCellReport_Error(ByVal sender As System.Object, ByVal e As AdvanceSoftware.VBReport.ReportErrorEventArgs) Handles ElrezoCellReport.Error
        ' Error number 37 is dropped without any message. Every other number opens a modal message
        ' box with the number from the event and the text from ElrezoCellReport.ErrorMessage, and
        ' the calling thread waits until the box is closed. Nothing is thrown from here, so
        ' callers that need to react must check ErrNo and ErrMsg themselves.
        Select Case (e.ErrorNo)
            ' The Case compares the event's ErrorNo with the number 37. Any other number,
            ' including ones not listed anywhere here, goes to the Else branch and opens the
            ' message box.
            Case 37 'Excelバージョン
            Case Else
                System.Windows.MessageBox.Show("帳票編集エラー：[" & e.ErrorNo.ToString() & ":" & ElrezoCellReport.ErrorMessage & "]")
        End Select
    End Sub
End Class
