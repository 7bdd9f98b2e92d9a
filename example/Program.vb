Imports CKRBASELIBRARY
Imports SYRATOR

''' <summary>
''' SYRATORの使用例：EXCEL\見積書\の原本から見積書を作成し、マイドキュメントに保存する
''' </summary>
Module Program
    ''' <summary>
    ''' Runs the main thread in a single-threaded apartment, which Windows UI dialogs and COM
    ''' components expect.
    ''' </summary>
    <STAThread>
    Sub Main()
        Dim report As New SyraTor("見積書")
        report.IsPrintMode = ElrezoDefinition.ENM_PRINT_MODE.Save
        report.FilePath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "見積書.xlsx")
        ' When the start step reports failure, the program returns without building any page or
        ' writing the file.
        If report.XlsPrintStart() = False Then
            Return
        End If

        ' The calls nest as report start, page start, cell values, page end and report end, and
        ' XlsPrintMain then produces the saved output.
        With report.VbReportCtrl
            .ReportStart()
            .PageStart("Sheet1", "1")
            .PageAttrSize(report.Orientation, report.Size)
            .SetCellValue("B3", "株式会社サンプル　御中")
            .SetCellValue("B4", Date.Today)
            .SetPosValue(0, 7, "商品A")
            .SetPosValue(2, 7, 12000)
            .SetPosValue(0, 8, "商品B")
            .SetPosValue(2, 8, 3500)
            .PageEnd()
            .ReportEnd()
        End With

        report.XlsPrintMain()
    End Sub
End Module
