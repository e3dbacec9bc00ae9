Imports Xunit

Public Class WatchFolderTests
    <Fact>
    Public Sub Placeholder()
        Assert.True(True)
    End Sub
End Class
