Imports System.Windows

''' <summary>
''' メッセージ表示
''' </summary>
Public Class ElrezoMessage
    ''' <summary>
    ''' 情報メッセージを表示します
    ''' </summary>
    ''' <param name="message">表示する文言</param>
    Public Shared Sub ShowInfomation(ByVal message As String)
        MessageBox.Show(message, "情報", MessageBoxButton.OK, MessageBoxImage.Information)
    End Sub

    ''' <summary>
    ''' エラーメッセージを表示します
    ''' </summary>
    ''' <param name="ex">発生した例外（そのメッセージを表示する）</param>
    ''' <param name="message">例外のメッセージの前に表示する文言（空の時は表示しない）</param>
    Public Shared Sub ShowErrorMessage(ByVal ex As Exception, ByVal message As String)
        ' The exception text always appears; when a leading message is given it goes on its own
        ' line above it. A message of Nothing is also skipped, because VB string comparison treats
        ' Nothing as equal to an empty string.
        Dim msg As String = ex.Message
        If message <> String.Empty Then
            msg = message & Environment.NewLine & msg
        End If
        MessageBox.Show(msg, "エラー", MessageBoxButton.OK, MessageBoxImage.Error)
    End Sub

    ''' <summary>
    ''' ファイルの出力先を表示します
    ''' </summary>
    ''' <param name="filePath">出力したファイルのパス</param>
    Public Shared Sub IsShowMessageFileOutPut(ByVal filePath As String)
        ' The box shows the notice, a blank line, the label "出力先：", and then the path wrapped in
        ' 「」 on its own line, using the same information dialog as ShowInfomation.
        ShowInfomation("ファイルを出力しました。" & Environment.NewLine & Environment.NewLine & "出力先：" & Environment.NewLine & String.Format("「{0}」", filePath))
    End Sub
End Class
