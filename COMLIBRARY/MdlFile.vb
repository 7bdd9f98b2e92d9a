Namespace ComFunc
    ''' <summary>
    ''' ファイル操作
    ''' </summary>
    Public Module MdlFile
        ''' <summary>
        ''' フォルダーの存在をチェックします
        ''' </summary>
        ''' <param name="strPath">フォルダー、またはファイルのパス</param>
        ''' <param name="blnCreate">True：フォルダーが無い時は作成する</param>
        ''' <param name="blnIsFile">True：strPathはファイルのパス（そのファイルのフォルダーをチェックする）</param>
        ''' <returns>フォルダーがある（作成した）時はTrue、パスが空、またはフォルダーが無い（作成できない）時はFalse</returns>
        Public Function IsDirExistsCreate(ByVal strPath As String, ByVal blnCreate As Boolean, ByVal blnIsFile As Boolean) As Boolean
            ' A null or empty path returns False before any file system call is made.
            If String.IsNullOrEmpty(strPath) Then
                Return False
            End If
            Try
                ' GetFullPath resolves a relative path against the current directory. With
                ' blnIsFile, the folder holding the file is checked instead: for example,
                ' C:\out\a.xlsx gives C:\out.
                Dim strDir As String = IO.Path.GetFullPath(strPath)
                If blnIsFile Then
                    strDir = IO.Path.GetDirectoryName(strDir)
                End If
                If IO.Directory.Exists(strDir) Then
                    Return True
                End If
                If blnCreate Then
                    ' CreateDirectory also creates every missing parent folder.
                    IO.Directory.CreateDirectory(strDir)
                End If
                ' Checked again so that the result shows whether the folder really exists; when
                ' blnCreate is False this gives False.
                Return IO.Directory.Exists(strDir)
            Catch ex As Exception
                ' Any failure, such as invalid characters, a denied access or a path with no
                ' folder part, becomes False instead of propagating.
                Return False
            End Try
        End Function
    End Module
End Namespace
