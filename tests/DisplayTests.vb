''' <summary>
''' Drives Fmain through App's Ui steps to check full-screen display, mirroring onto the extension
''' window, the background file and turning a shown photo. The fields make a 400×200 PNG and a
''' 4-second WAV in the temp folder. The constructor starts the program once and sets Cb切换效果 to 无效果
''' for every test. Assertions read control states and Mbl's shared arrays on the UI thread, with
''' BCur indexing the current player window, while settings are read straight from the shared
''' MySettings instance.
''' </summary>
Public Class DisplayTests
    Private ReadOnly Png As String = MakePng("show.png", 400, 200)
    Private ReadOnly Wav As String = MakeWav("show.wav", 4)
    Private ReadOnly LeftDown As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)

    Public Sub New()
        App.Start()
        Ui(Sub() Main.Cb切换效果.SelectedItem = "无效果")
    End Sub

    <Fact>
    Public Sub FullScreenFillsTheScreenAndADoubleClickOrEscLeavesIt()
        Ui(Sub() Main.全屏显示ToolStripMenuItem.PerformClick())
        Assert.Equal("退出全屏", Ui(Function() Main.ToolSecondShowFull.Text))
        Assert.False(Ui(Function() Main.Pwmp.Visible Or Main.PanRightBox.Visible))
        Assert.Equal(FormBorderStyle.None, Ui(Function() Main.FormBorderStyle))
        Assert.True(Ui(Function() Main.TopMost))
        Ui(Sub()
               ' Two mouse-downs raised back to back on the current player window leave full
               ' screen, restoring the sizable border and Pwmp.
               Raise(BF(0), "OnMouseDown", LeftDown)
               Raise(BF(0), "OnMouseDown", LeftDown)
           End Sub)
        Assert.Equal(FormBorderStyle.Sizable, Ui(Function() Main.FormBorderStyle))
        Assert.True(Ui(Function() Main.Pwmp.Visible))
        Ui(Sub()
               Main.全屏显示ToolStripMenuItem.PerformClick()
               ' Pressing Escape after entering full screen again must also end with a sizable
               ' border.
               Main.PKey(Keys.None, Keys.Escape)
           End Sub)
        Assert.Equal(FormBorderStyle.Sizable, Ui(Function() Main.FormBorderStyle))
    End Sub

    <Fact>
    Public Sub F5ShowsTheItemMirroredOnTheSecondScreen()
        Ui(Sub() Main.PlayFile(Png, False))
        Assert.True(WaitFor(Function() Main.ToolSecondShowFull.Text = "扩展显示"))
        Ui(Sub() Main.PKey(Keys.None, Keys.F5))
        Dim exBk As Form = Ui(Function() BexF(0).Owner)
        Assert.True(Ui(Function() exBk.Visible And Main.PanEX.Visible And BexF(BCur).Visible))
        ' The same object, not an equal copy: the extension window shows the very image of the
        ' player window.
        Assert.Same(Ui(Function() BF(BCur).BackgroundImage), Ui(Function() BexF(BCur).BackgroundImage))
        Ui(Sub() Main.PlayFile(Wav, False))
        ' State 3 is playing; the mirrored player runs silent at volume 0.
        Assert.Equal(3, Ui(Function() BexVp(BCur).GetState))
        Assert.Equal(0, Ui(Function() BexVp(BCur).GetVolume))
        Ui(Sub()
               Main.TBex.Value = 30
               Main.CkOp.Checked = True
           End Sub)
        Assert.True(Settings.CkOp)
        Assert.Equal(30, Settings.Tbex)
        ' With CkOp checked and TBex at 30, the backdrop's opacity is 0 and Biex is 0.7.
        Assert.Equal(0.0, Ui(Function() exBk.Opacity))
        Assert.Equal(0.7!, Ui(Function() Biex))
        Ui(Sub()
               Main.CkOp.Checked = False
               Main.PKey(Keys.None, Keys.Escape)
           End Sub)
        Assert.False(Ui(Function() exBk.Visible Or Main.PanEX.Visible))
    End Sub

    <Fact>
    Public Sub BackgroundFileIsChosenPlayedAndStopped()
        ' This path is typed into any box that clicking PicBkFile opens.
        Answer = Png
        Ui(Sub() Raise(Main.PicBkFile, "OnClick", EventArgs.Empty))
        Assert.Equal(Png, Settings.BkFile)
        Assert.NotNull(Ui(Function() Main.PicbkfileBox.BackgroundImage))
        Ui(Sub() Main.TBkFile.PerformClick())
        Assert.Equal(Png, Ui(Function() Bavifile))
        Assert.Null(Ui(Function() Main.TBkFile.Image))
        Ui(Sub() Main.TBkFile.PerformClick())
        Assert.False(Ui(Function() Main.TPic.Enabled))
        Assert.NotNull(Ui(Function() Main.TBkFile.Image))
        ' A name with no dot is no background and plays nothing.
        Dim noDot As String = Png.Replace(".png", "png")
        File.Copy(Png, noDot, True)
        Ui(Sub()
               Raise(Main.PicbkfileBox, "OnDragDrop", Drop(noDot))
               Raise(Main.Picbk, "OnDragDrop", Drop(noDot))
           End Sub)
        Assert.Equal(Png, Settings.BkFile)
        Dim avi As String = MakeAvi("back.avi", 40)
        ' Removed first so that the File.Exists check proves the jpg was made by this drop.
        File.Delete(Dirstr & "AivbkFile.jpg")
        Ui(Sub()
               Main.Location = New Point(0, 0)
               Raise(Main.PicbkfileBox, "OnDragDrop", Drop(avi))
           End Sub)
        Assert.True(WaitFor(Function() Settings.BkFileJpg = Dirstr & "AivbkFile.jpg"))
        Assert.True(File.Exists(Dirstr & "AivbkFile.jpg"))
        Assert.Equal(avi, Settings.BkFile)
    End Sub

    <Fact>
    Public Sub ShownPhotoTurnsAndIsSavedOverItsFile()
        Dim pic As String = MakePng("turn.png", 300, 100)
        Ui(Sub() Main.PlayFile(pic, False))
        Ui(Sub() Main.TpicRight.PerformClick())
        Using img As Image = Image.FromFile(pic)
            ' A 300×100 picture turned once comes back as 100×300 from its own file.
            Assert.Equal(New Size(100, 300), img.Size)
        End Using
        Ui(Sub() Main.PlayFile(Wav, False))
        Assert.False(Ui(Function() Main.TpicLeft.Enabled Or Main.TpicRight.Enabled))
    End Sub
End Class
