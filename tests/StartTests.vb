Public Class StartTests
    <Fact>
    Public Sub StartMakesFmainWithItsPlayerWindows()
        App.Start()
        ' Mbl is read on the UI thread, where the program makes its forms.
        Assert.Equal("FA FB ExFA exFB", Ui(Function() String.Join(" ", Mbl.BF.Concat(Mbl.BexF).Select(Function(f) f.GetType.Name))))
        Assert.True(Ui(Function() Mbl.BVp.Concat(Mbl.BexVp).All(Function(p) p IsNot Nothing)))
        Assert.True(App.Main.Visible)
    End Sub
End Class
