Namespace ComFunc
    ''' <summary>
    ''' 共通値
    ''' </summary>
    Public Module MdlComValue
        ''' <summary>
        ''' 呼出元プログラムの起動フォルダーを返します
        ''' </summary>
        Public Function GetSystemPath() As String
            Return AppDomain.CurrentDomain.BaseDirectory
        End Function
    End Module
End Namespace
