''' <summary>
''' Checks the configured resources: the product name, an indexer that trims and ignores case, and
''' an ArgumentException for an unknown key.
''' </summary>
Public Class ResourcesTests

    <Fact>
    Public Sub ProductTextLoadsFromTheConfiguredAssembly()
        Dim res As IResources = StudyBuddyResources.Resources
        Assert.NotNull(res)
        Assert.Equal("Mastery Pro", res.AppName)
        Assert.Equal(res.TestName, res("  TESTNAME "))
        Assert.Throws(Of ArgumentException)(Function() res("nosuchkey"))
    End Sub

End Class
