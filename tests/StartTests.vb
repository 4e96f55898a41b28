Public Class StartTests
    <Fact>
    Public Sub StartMakesFmainWithItsPlayerWindows()
        App.Start()
        Assert.Equal("FA", Mbl.BF(0).GetType.Name)
        Assert.Equal("FB", Mbl.BF(1).GetType.Name)
        Assert.Equal("ExFA", Mbl.BexF(0).GetType.Name)
        Assert.Equal("exFB", Mbl.BexF(1).GetType.Name)
        Assert.All(Mbl.BVp.Concat(Mbl.BexVp), Sub(p) Assert.NotNull(p))
        Assert.True(App.Main.Visible)
    End Sub
End Class
