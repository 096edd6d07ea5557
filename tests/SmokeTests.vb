Public Class SmokeTests
    <Fact>
    Public Sub Versions()
        Dim a As UpdateChecker.Version = UpdateChecker.MainProgram.Get_Version("6.1.7601.17514")
        Assert.Equal(7601, a.Build)
    End Sub
End Class
