Public Class Smoke
    <Fact>
    Public Sub Runs()
        Assert.Equal("velvotix", FENRELOR.main.strsyssoftname)
    End Sub
End Class
