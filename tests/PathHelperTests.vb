Imports GridConvert

Public Class PathHelperTests

    <Fact>
    Public Sub SplitsAPathWithFoldersAndABareName()
        ' GETPATH keeps the trailing backslash.
        Assert.Equal("grid.txt", modFunctions.GETFILENAME("C:\data\grid.txt"))
        Assert.Equal("C:\data\", modFunctions.GETPATH("C:\data\grid.txt"))
        Assert.Equal(".txt", modFunctions.GETEXT("C:\data\grid.txt"))
        Assert.Equal("grid.txt", modFunctions.GETFILENAME("grid.txt"))
        ' With no backslash the whole text is the file name and the path is empty.
        Assert.Equal("", modFunctions.GETPATH("grid.txt"))
        Assert.Equal(".txt", modFunctions.GETEXT("grid.txt"))
    End Sub

    <Fact>
    Public Sub GetExtGivesNoExtensionForANameWithoutADot()
        ' Without a dot the extension is empty, not the whole name.
        Assert.Equal("", modFunctions.GETEXT("grid"))
    End Sub

End Class
