''' <summary>
''' 共通関数
''' </summary>
Public Class ElrezoFunc
    ''' <summary>
    ''' 値をIntegerに変換します
    ''' </summary>
    ''' <param name="value">変換する値（Nothing、DBNullは空文字として扱う）</param>
    ''' <param name="defaultValue">整数に変換できない時に返す値</param>
    Public Shared Function CnvCInt(ByVal value As Object, ByVal defaultValue As Integer) As Integer
        Dim result As Integer
        If Integer.TryParse(Convert.ToString(value), result) Then
            Return result
        End If
        Return defaultValue
    End Function
End Class
