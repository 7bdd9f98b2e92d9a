Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports AdvanceSoftware.VBReport

''' <summary>
''' プレビューダイアログ
''' </summary>
Partial Public Class PreviewDialog
#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
    End Sub
#End Region

#Region "用途：プロパティ"
    ''' <summary>
    ''' Must be set before the window loads, because the Loaded handler reads DocumentName from
    ''' it without a null check.
    ''' </summary>
    Private _document As AdvanceSoftware.VBReport.Document

    ''' <summary>
    ''' プレビュアーに出力するドキュメント'
    ''' </summary>
    Public WriteOnly Property Document As AdvanceSoftware.VBReport.Document
        Set(value As AdvanceSoftware.VBReport.Document)
            _document = value
        End Set
    End Property

    ''' <summary> ウィンドウタイトル            （デフォルト："プレビュー"）               </summary>
    Public Property WindowTitle As String = "プレビュー"
    ''' <summary> プログレスダイアログ表示     （デフォルト：True－表示する）             </summary>
    Public Property ShowProgressDialog As Boolean = True
    ''' <summary>
    ''' 印刷ボタン表示            （デフォルト：True－表示する）
    ''' </summary>
    ''' <remarks>
    ''' 非表示にすると印刷ボタンを無効にすることができます。
    ''' </remarks>
    Public Property ShowPrintButton As Boolean = True
    ''' <summary>
    ''' 保存ボタン表示            （デフォルト：True－表示する）
    ''' </summary>
    ''' <remarks>
    ''' 非表示にすると保存ボタンを無効にすることができます。
    ''' </remarks>
    Public Property ShowSaveButton As Boolean = True
    ''' <summary>
    ''' PrevPageボタン表示        （デフォルト：True－表示する）
    ''' </summary>
    ''' <remarks>
    ''' 非表示にすると前頁へのメソッド(PrevPage)を無効にすることができます。
    ''' </remarks>
    Public Property ShowPrevButton As Boolean = True
    ''' <summary>
    ''' NextPageボタン表示        （デフォルト：True－表示する）
    ''' </summary>
    ''' <remarks>
    ''' 非表示にすると次頁へのメソッド(NextPage)を無効にすることができます。
    ''' </remarks>
    Public Property ShowNextButton As Boolean = True
    ''' <summary>
    ''' ZoomInボタン、ZoomOutボタン表示（デフォルト：True－表示する）
    ''' </summary>
    ''' <remarks>
    ''' 非表示にするとZoomIn(縮小)・ZoomOut(拡大)のメソッドを無効にすることができます。
    ''' </remarks>
    Public Property ShowZoomButton As Boolean = True
    ''' <summary>
    ''' 出力不可領域表示          （デフォルト：False－非表示）
    ''' </summary>
    Public Property ShowInvalidArea As Boolean = False
    ''' <summary>
    ''' 印刷位置領域表示          （デフォルト：False－非表示）
    ''' </summary>
    Public Property ShowMarginArea As Boolean = False
    ''' <summary>
    ''' ステータスバー表示        （デフォルト：True－表示する）
    ''' </summary>
    Public Property ShowStatusBar As Boolean = True
    ''' <summary>
    ''' 開始表示頁Index
    ''' </summary>
    ''' <remarks>
    ''' ViewPage プロパティプレビュアーが表示する頁を指定します。
    ''' ViewPageのデフォルト値は1(1頁目)です。
    ''' </remarks>
    Public Property ViewPage As Integer = 1
    ''' <summary>
    ''' 開始表示頁倍率
    ''' </summary>
    ''' <remarks>
    ''' ViewZoom プロパティプレビュアーが表示するドキュメントの開始倍率を指定します。
    ''' </remarks>
    Public Property ViewZoom As Integer = -2
    ''' <summary>
    ''' ジョブの頁数(印刷時に指定するコピー枚数を設定）
    ''' </summary>
    Public Property JobPages As Integer = 1
    ''' <summary> 帳票内にExcel作成プロセスを残さない</summary>
    Public Property ReleaseExcelTask As AdvanceSoftware.VBReport.ReleaseExcelTask = AdvanceSoftware.VBReport.ReleaseExcelTask.Disable
    ''' <summary>印刷－両面印刷を設定する</summary>
    Public Property Duplexing As Printing.Duplexing = Printing.Duplexing.Unknown

    ''' <summary>
    ''' Rtp、Pdf、Excelファイルの保存の種類
    ''' </summary>
    Public Property SaveKind As AdvanceSoftware.VBReport.Wpf.SaveKind = AdvanceSoftware.VBReport.Wpf.SaveKind.Rtp
#End Region

#Region "用途：イベントハンドラ"
    ''' <summary>
    ''' Loaded
    ''' </summary>
    Private Sub PreviewDialog_Loaded(sender As Object, e As RoutedEventArgs)

        ' Every setting is copied to the viewer only once, here. Properties changed after the
        ' window has loaded have no effect.
        Me.Title = Me.WindowTitle

        'コントロールの設定
        xvbrPreview.Owner = Me
        xvbrPreview.ShowProgressDialog = Me.ShowProgressDialog
        xvbrPreview.ReleaseExcelTask = Me.ReleaseExcelTask

        'ボタンの表示／非表示を設定
        xvbrPreview.ShowPrintButton = Me.ShowPrintButton
        xvbrPreview.ShowSaveButton = Me.ShowSaveButton
        xvbrPreview.ShowPrevButton = Me.ShowPrevButton
        xvbrPreview.ShowNextButton = Me.ShowNextButton
        xvbrPreview.ShowZoomButton = Me.ShowZoomButton
        xvbrPreview.ShowInvalidArea = Me.ShowInvalidArea        ' 出力不可領域
        xvbrPreview.ShowMarginArea = Me.ShowMarginArea          ' 印刷位置
        xvbrPreview.ShowStatusBar = Me.ShowStatusBar            ' ステータスバー表示

        xvbrPreview.ViewPage = Me.ViewPage

        xvbrPreview.ViewZoom = Me.ViewZoom

        ' A copy count of zero or less is raised to 1. A positive count from the printer
        ' settings is kept.
        If xvbrPreview.Printer.CopyCount <= 0 Then
            xvbrPreview.Printer.CopyCount = 1
        End If

        ' Stays Unknown unless the caller sets Duplexing. SyraTor passes its own mapped
        ' value.
        xvbrPreview.Printer.Duplexing = Me.Duplexing
        ' The document is assigned before SaveFileName and the printer job settings that
        ' follow, so those apply to this document.
        xvbrPreview.Document = _document
        ' The default save name comes from the document. SyraTor sets DocumentName to
        ' PrintName before showing the dialog.
        xvbrPreview.SaveFileName = _document.DocumentName
        xvbrPreview.Printer.JobPages = Me.JobPages
        xvbrPreview.SaveKind = Me.SaveKind

    End Sub

    ''' <summary>
    ''' KeyDown
    ''' </summary>
    Private Sub PreviewDialog_KeyDown(sender As Object, e As KeyEventArgs)
        ' ESCキー入力を無効にする
        If e.Key = Key.Escape Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Error
    ''' </summary>
    Private Sub xvbrPreview_Error(sender As Object, e As ReportErrorEventArgs)
        ' The control also raises this event with Success, and that case must not produce a
        ' message box.
        If e.ErrorNo = AdvanceSoftware.VBReport.ErrorNo.Success Then
            Return
        End If

        Dim msg As String
        ' The error number's name is joined to the control's message with no separator.
        msg = e.ErrorNo.ToString() & xvbrPreview.ErrorMessage
        MessageBox.Show(msg, "PreviewDialog",
        MessageBoxButton.OK, MessageBoxImage.Error)
    End Sub
#End Region

End Class
