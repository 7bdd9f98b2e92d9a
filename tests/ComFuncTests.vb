Imports COMLIBRARY.ComFunc
Imports Xunit

''' <summary>
''' SyraTor looks for templates under GetSystemPath, and checks the folder of the save file with
''' IsDirExistsCreate before SaveAs.
''' </summary>
Public Class ComFuncTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own random folder under the temp directory; it exists only once
    ''' a test creates it.
    ''' </summary>
    Private ReadOnly m_root As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dispose deletes the folder and everything in it; the check covers tests that never
        ' create it.
        If IO.Directory.Exists(m_root) Then
            IO.Directory.Delete(m_root, True)
        End If
    End Sub

    <Fact>
    Public Sub GetSystemPath_IsTheProgramsFolderWhateverTheCurrentFolder()
        Dim current As String = Environment.CurrentDirectory
        ' Moving the current folder shows that GetSystemPath does not depend on it; Finally
        ' restores it for later tests.
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        Try
            Assert.True(IO.File.Exists(IO.Path.Combine(MdlComValue.GetSystemPath(), "COMLIBRARY.dll")))
        Finally
            Environment.CurrentDirectory = current
        End Try
    End Sub

    <Fact>
    Public Sub IsDirExistsCreate_ChecksTheFolderOfTheSaveFile()
        IO.Directory.CreateDirectory(m_root)
        Dim saveFile As String = IO.Path.Combine(m_root, "帳票.xlsx")

        ' With the third argument True the path is taken as a file, so its parent m_root is
        ' checked, and no folder named after the file appears.
        Assert.True(IsDirExistsCreate(saveFile, False, True))
        Assert.False(IO.Directory.Exists(saveFile))
    End Sub

    <Fact>
    Public Sub IsDirExistsCreate_CreatesAMissingFolderOnlyWhenAsked()
        Dim folder As String = IO.Path.Combine(m_root, "出力")
        Dim saveFile As String = IO.Path.Combine(folder, "帳票.xlsx")

        ' m_root is not created here, so 出力 is missing; with the second argument False the call
        ' answers False and makes nothing.
        Assert.False(IsDirExistsCreate(saveFile, False, True))
        Assert.False(IO.Directory.Exists(folder))
        Assert.True(IsDirExistsCreate(saveFile, True, True))
        Assert.True(IO.Directory.Exists(folder))
        ' With the third argument False the path itself is the folder, so 月次 is created.
        Assert.True(IsDirExistsCreate(IO.Path.Combine(folder, "月次"), True, False))
        Assert.True(IO.Directory.Exists(IO.Path.Combine(folder, "月次")))
    End Sub

    <Fact>
    Public Sub IsDirExistsCreate_AnswersFalseForAnEmptyPathOrAFolderThatCannotBeMade()
        IO.Directory.CreateDirectory(m_root)
        Dim blocker As String = IO.Path.Combine(m_root, "file")
        ' A plain file stands where a folder would be needed, so no folder beneath it can be made.
        IO.File.WriteAllText(blocker, "")

        Assert.False(IsDirExistsCreate("", True, True))
        Assert.False(IsDirExistsCreate(IO.Path.Combine(blocker, "帳票.xlsx"), True, True))
    End Sub
End Class
