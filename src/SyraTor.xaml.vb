' Finds an Excel template for a named output, reads layout details from its hyphen-separated file
' name, and then previews, prints or saves the report built from it. The constructor locates the
' template. XlsPrintStart checks and parses it and creates VbReportCtrl. XlsPrintMain takes the
' document from VbReportCtrl and branches on IsPrintMode, so the two methods must be called in
' that order. PrintName is shared state: it picks the template folder and then names the preview,
' the print job and the saved file. Exceptions are shown to the user and turned into a False
' result rather than thrown.
Imports System.Windows
Imports CKRBASELIBRARY
Imports COMLIBRARY

''' <summary>
''' Print用クラス
''' </summary>
Public Class SyraTor

#Region "用途：外部プロパティ"
    ''' <summary> 両面印刷の種類 </summary>
    Public Enum ENM_DUPLEXING
        ''' <summary>
        ''' Zero is the enum default, so an IsDuplexing that the caller never sets stays Unknown and
        ''' maps to Printing.Duplexing.Unknown.
        ''' </summary>
        Unknown = 0
        ''' <summary>片面</summary>
        OneSided = 1
        ''' <summary>両面(短辺)</summary>
        TwoSidedShortEdge = 2
        ''' <summary>両面(長辺)</summary>
        TwoSidedLongEdge = 3
    End Enum
#End Region

#Region "用途：プロパティ"
    ''' <summary>印刷モードを設定します</summary>
    Public Property IsPrintMode As ElrezoDefinition.ENM_PRINT_MODE
    ''' <summary>指定Pathのレイアウト種別</summary>
    Public Property IsPrintLayout As ElrezoDefinition.ENM_PRINT_LAYOUT

    ''' <summary>ファイル保存のダイアログを表示するか</summary>
    Public Property IsShowSaveDialog As Boolean
    ''' <summary>出力データ名</summary>
    Public Property PrintName As String
    ''' <summary>Excel原本のSize サイズ</summary>
    Public Property Size As String
    ''' <summary>Excel原本のOrientation  向き</summary>
    Public Property Orientation As String
    ''' <summary>Excel原本のMeisaiPageNo ページ毎の出力明細数(異なる帳票(項目の必要数)</summary>
    Public Property PageMeisaiCount As Integer
    ''' <summary>Excel原本のMeisaiRowNo 1枚の帳票の明細行数(異なる帳票(罫線高さがかわる)</summary>
    Public Property MeisaiRowCount As Integer
    ''' <summary>データ取得時間表示ダイアログ</summary>
    Public Property ShowProgressDialog As Boolean
    ''' <summary>
    ''' Sets the printer duplex mode through GetDuplexing; either two-sided value also turns off
    ''' ExcelMode on the document in XlsPrintMain.
    ''' </summary>
    Public Property IsDuplexing As ENM_DUPLEXING

#End Region

#Region "用途：内部プロパティ"
    ''' <summary>
    ''' Translates IsDuplexing into the printing enum used by both the viewer control and
    ''' PreviewDialog.
    ''' </summary>
    Private ReadOnly Property GetDuplexing As Printing.Duplexing
        Get
            Select Case IsDuplexing
                Case ENM_DUPLEXING.OneSided : Return Printing.Duplexing.OneSided
                Case ENM_DUPLEXING.TwoSidedShortEdge : Return Printing.Duplexing.TwoSidedShortEdge
                Case ENM_DUPLEXING.TwoSidedLongEdge : Return Printing.Duplexing.TwoSidedLongEdge
                ' Covers Unknown and any undefined numeric value cast into the enum.
                Case Else
                    Return Printing.Duplexing.Unknown
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Serves both as the "*.xlsx" search pattern in GetSourceFile and as the text stripped from
    ''' the file name before it is split.
    ''' </summary>
    Private ReadOnly Property IsExcelType As String
        Get
            Return ".xlsx"
        End Get
    End Property
#End Region

#Region "用途：メンバー変数"
    ''' <summary>
    ''' Set from VbReportCtrl.GetDocument in XlsPrintMain; XlsPrintStart drops any earlier one.
    ''' </summary>
    Private m_docReport As AdvanceSoftware.VBReport.Document
    ''' <summary>
    ''' Filled by GetSourceFile; stays Nothing when no usable template was found, which
    ''' XlsPrintStart then reports as a missing file.
    ''' </summary>
    Private m_SourceFilePath As String
    ''' <summary>
    ''' Target path for Save mode; the folder check or the save dialog may replace it.
    ''' </summary>
    Public FilePath As String
    ''' <summary>
    ''' Created by XlsPrintStart and read by XlsPrintMain.
    ''' </summary>
    Public VbReportCtrl As SyraTorClass
    ''' <summary> 親画面のインスタンス参照</summary>
    Public OwnerWindow As Window
#End Region

#Region "用途：構造体"
    ''' <summary>Excel原本ファイル名</summary>
    Public Structure STC_EXCELFILE_INFO
        ''' <summary>Excel原本ファイル名：Size サイズ</summary>
        Public Size As String
        ''' <summary>Excel原本ファイル名：Orientation  向き</summary>
        Public Orientation As String
        ''' <summary>Excel原本ファイル名：PageMeisaiCount ページ毎の出力明細数(異なる帳票の必要数)</summary>
        Public PageMeisaiCount As Integer
        ''' <summary>Excel原本ファイル名：MeisaiRowCount 1枚の帳票の明細行数(異なる帳票の罫線高さがかわる)</summary>
        Public MeisaiRowCount As Integer
    End Structure

#End Region

    ''' <summary>
    ''' Printコンストラクタ
    ''' </summary>
    ''' <param name="p_PrintName">出力データ名</param>
    ''' <param name="p_SaveFileNmae">保存ファイル名</param>
    Public Sub New(p_PrintName As String, Optional ByVal p_SaveFileNmae As String = "", Optional p_ShowProgressDialog As Boolean = True)
        InitializeComponent()
        ' PrintName must be set before GetSourceFile, because it names the template folder.
        Me.PrintName = p_PrintName
        Call Me.GetSourceFile()
        ' The save name replaces PrintName only after the lookup, so the template comes from the
        ' original name while output uses the override.
        If p_SaveFileNmae <> String.Empty Then
            Me.PrintName = p_SaveFileNmae
        End If
        ShowProgressDialog = p_ShowProgressDialog
    End Sub

    ''' <summary>
    ''' EXCELデータ読込処理
    ''' </summary>
    Public Function XlsPrintStart() As Boolean
        ' Any exception is shown and reported as False, so callers only check the return value.
        Try
            'ファイル名存在チェック
            If System.IO.File.Exists(m_SourceFilePath) = False Then
                ElrezoMessage.ShowInfomation("出力対象のするExcel原本ファイルが存在しません。" & System.Environment.NewLine & System.Environment.NewLine & "指定されたパス：" & System.Environment.NewLine & String.Format("「{0}」", m_SourceFilePath))
                Return False
            End If

            'ファイル名編集
            Dim aryFileInfo As String() = Split(System.IO.Path.GetFileName(Me.m_SourceFilePath).Replace(IsExcelType, ""), "-")
            'ファイル名をハイフンで分割
            Select Case aryFileInfo.GetUpperBound(0)
                ' Upper bound 2 means three parts: "X-B4-縦.xlsx" gives Size "B4" and Orientation
                ' "縦" with a fixed layout.
                Case 2 '固定のフォーマットのコンフィグファイル(固定印刷知事はDW_DW-5504-先頭から要素を取得し、コントロールのフィールドにセットする)
                    Size = aryFileInfo(1)
                    Orientation = aryFileInfo(2)
                    IsPrintLayout = ElrezoDefinition.ENM_PRINT_LAYOUT.Stick
                ' Upper bound 4 means five parts: "1-B4-縦-7-17" also gives PageMeisaiCount 7 and
                ' MeisaiRowCount 17 with a break layout.
                Case 4 ' 可変印刷テンプレートのコンフィグファイル(ファイル名に項目を追加する：1-B4-縦－７－17)
                    Size = aryFileInfo(1)
                    Orientation = aryFileInfo(2)
                    PageMeisaiCount = ElrezoFunc.CnvCInt(aryFileInfo(3), 0)
                    MeisaiRowCount = ElrezoFunc.CnvCInt(aryFileInfo(4), 0)
                    IsPrintLayout = ElrezoDefinition.ENM_PRINT_LAYOUT.Break
                ' Any other count, such as two or four parts, is rejected before a report control
                ' is created.
                Case Else
                    ElrezoMessage.ShowInfomation("Excel原本ファイルのファイル名が不正です。")
                    Return False
            End Select

            ' Clears an earlier document so that a repeated start does not keep the previous
            ' report.
            If m_docReport IsNot Nothing Then
                m_docReport = Nothing
            End If
            Me.VbReportCtrl = New SyraTorClass(m_SourceFilePath, True)
            VbReportCtrl.FileName()
            Return True
        Catch ex As Exception
            ElrezoMessage.ShowErrorMessage(ex, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Excel出力・印刷実行用メソッド
    ''' </summary>
    Public Function XlsPrintMain() As Boolean
        Try
            'Rtpファイル読込処理
            m_docReport = VbReportCtrl.GetDocument()
            'データ表示
            If m_docReport IsNot Nothing Then
                ' Viewer settings are applied before the mode branch, so Print and Save share the
                ' name and duplex mode set here.
                VbrViewerControl.ShowProgressDialog = Me.ShowProgressDialog
                VbrViewerControl.ProgressDescription = {PrintName}
                VbrViewerControl.SaveFileName = PrintName
                VbrViewerControl.PrintDocumentName = PrintName
                VbrViewerControl.Printer.Duplexing = Me.GetDuplexing
                VbrViewerControl.SaveKind = AdvanceSoftware.VBReport.Wpf.SaveKind.Rtp

                '片面以外は、EXCELモード不可(要件ID36 20231017)
                If (Me.IsDuplexing = SyraTor.ENM_DUPLEXING.TwoSidedLongEdge) OrElse (Me.IsDuplexing = SyraTor.ENM_DUPLEXING.TwoSidedShortEdge) Then
                    ' Only the two-sided choices disable ExcelMode; OneSided and Unknown leave the
                    ' document unchanged.
                    m_docReport.ExcelMode = False
                End If

                If Me.IsPrintMode = ElrezoDefinition.ENM_PRINT_MODE.Preview Then
                    '印刷プレビュー
                    m_docReport.DocumentName = PrintName
                    ' The dialog copies these values to its own previewer when it loads and takes
                    ' its save name from DocumentName, which is why DocumentName was set to
                    ' PrintName just above. ShowDialog blocks until the preview is closed.
                    Dim PreviewDialog As New PreviewDialog() With {
                                            .ReleaseExcelTask = AdvanceSoftware.VBReport.ReleaseExcelTask.Enable,
                                            .Duplexing = Me.GetDuplexing,
                                            .Document = m_docReport,
                                            .Owner = Me.OwnerWindow,
                                            .SaveKind = AdvanceSoftware.VBReport.Wpf.SaveKind.Rtp
                                            }
                    'データ表示
                    PreviewDialog.ShowDialog()

                ElseIf Me.IsPrintMode = ElrezoDefinition.ENM_PRINT_MODE.Print Then
                    '印刷
                    VbrViewerControl.Owner = Me.OwnerWindow
                    ' プリンタの用紙設定などおこなう。
                    If VbrViewerControl.SetPrinter(True, "") = False Then
                        ' A False result from the printer setup ends the run without printing but
                        ' is still reported as success.
                        Return True
                    End If

                    ' The document is attached only after the printer setup passes, right before
                    ' PrintOut.
                    VbrViewerControl.Document = m_docReport
                    VbrViewerControl.PrintOut()

                ElseIf Me.IsPrintMode = ElrezoDefinition.ENM_PRINT_MODE.Save Then
                    'ファイル保存
                    ''フォルダーのチェック
                    If COMLIBRARY.ComFunc.MdlFile.IsDirExistsCreate(FilePath, True, True) = False Then
                        ' When the folder check fails, FilePath is emptied and only a path picked
                        ' in the dialog can replace it.
                        FilePath = String.Empty
                    End If
                    If IsShowSaveDialog = True Then
                        Dim dlg As New Microsoft.Win32.SaveFileDialog()
                        dlg.Filter = "Excelファイル (*.xlsx)|*.xlsx"
                        dlg.InitialDirectory = ""
                        ' Suggests the output name, for example "Report" becomes "Report.xlsx".
                        dlg.FileName = PrintName & ".xlsx"

                        ' ShowDialog returns a nullable Boolean, and a cancel or close counts as
                        ' False here.
                        If dlg.ShowDialog() Then
                            '選択された名前を取得する
                            FilePath = dlg.FileName
                        Else
                            ' A cancelled dialog skips saving but still returns True.
                            Return True
                        End If
                    End If

                    VbrViewerControl.Document = m_docReport
                    VbrViewerControl.SaveAs(FilePath)
                    ' Tells the user where the file was written, using the same path passed to
                    ' SaveAs.
                    ElrezoMessage.IsShowMessageFileOutPut(FilePath)
                End If
            End If

            ' Also reached when GetDocument gives Nothing, so an empty result displays nothing and
            ' is not an error.
            Return True
        Catch ex As Exception
            ElrezoMessage.ShowErrorMessage(ex, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Excel原本のSource取得
    ''' </summary>
    Private Sub GetSourceFile()
        Try
            Dim ary As String()
            ' Searches the system path under EXCEL\PrintName. A missing folder throws, which is
            ' caught below and leaves m_SourceFilePath unset.
            ary = IO.Directory.GetFiles(IO.Path.Combine(ComFunc.MdlComValue.GetSystemPath(), "EXCEL", Me.PrintName), String.Format("*{0}", IsExcelType))
            For Each strFilePath As String In ary
                '一時ファイル(~$)以外の最初のExcelファイルを取得する
                If System.IO.Path.GetFileName(strFilePath).Contains("~$") = True Then
                    Continue For
                End If

                Me.m_SourceFilePath = strFilePath
                ' The first remaining match wins; GetFiles does not promise any order, so the
                ' folder should hold a single template.
                Exit For
            Next

        Catch ex As Exception
            ElrezoMessage.ShowErrorMessage(ex, "")
        End Try
    End Sub
End Class
