''' <summary>
''' PathExists holds for the temp folder, not for an unused random name.
''' </summary>
Public Class PathExistsTests

    <Fact>
    Public Sub PathExistsOnlyForAFolderThatExists()
        Assert.True(PathExists(Path.GetTempPath()))
        Assert.False(PathExists(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))))
    End Sub

End Class
