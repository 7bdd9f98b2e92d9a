Imports CKRBASELIBRARY
Imports Xunit

''' <summary>
''' XlsPrintStart reads the two line counts of a template name such as 1-B4-縦-7-17 with CnvCInt.
''' </summary>
Public Class ElrezoFuncTests
    <Fact>
    Public Sub CnvCInt_TakesTheNumberElseTheDefault()
        Assert.Equal(17, ElrezoFunc.CnvCInt("17", 0))
        Assert.Equal(-1, ElrezoFunc.CnvCInt("７", -1))
        Assert.Equal(-1, ElrezoFunc.CnvCInt("", -1))
        Assert.Equal(-1, ElrezoFunc.CnvCInt(Nothing, -1))
    End Sub
End Class
