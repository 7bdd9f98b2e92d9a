''' <summary>
''' 共通定義
''' </summary>
Public Class ElrezoDefinition
    ''' <summary>印刷モード</summary>
    Public Enum ENM_PRINT_MODE
        ''' <summary>印刷プレビュー</summary>
        Preview
        ''' <summary>印刷</summary>
        Print
        ''' <summary>ファイル保存</summary>
        Save
    End Enum

    ''' <summary>Excel原本のレイアウト種別</summary>
    Public Enum ENM_PRINT_LAYOUT
        ''' <summary>固定印刷（ファイル名：1-B4-縦）</summary>
        Stick
        ''' <summary>可変印刷（ファイル名：1-B4-縦-7-17）</summary>
        Break
    End Enum
End Class
