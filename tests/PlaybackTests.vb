''' <summary>
''' Drives the main player form through its own event handlers and controls, using a generated
''' 4-second tone and a 400 by 200 picture, and checks what the player windows, timers, labels and
''' Settings show afterwards. The constructor starts the app and resets the transition effect, photo
''' style, stay time, play mode, end action and mute, so each test begins from the same state. The
''' two player windows BF(0) and BF(1) take turns: BCur names the one now showing, and BF((BCur + 1)
''' Mod 2) is the other.
''' </summary>
Public Class PlaybackTests
    Private ReadOnly Wav As String = MakeWav("tone.wav", 4)
    Private ReadOnly Png As String = MakePng("wide.png", 400, 200)

    Public Sub New()
        App.Start()
        Ui(Sub()
               Main.Cb切换效果.SelectedItem = "无效果"
               Settings.cb照片样式 = "原比例"
               Settings.cb照片停留 = 5
               Settings.Cyc = 0
               Settings.PlayEnd = 0
               Settings.Mute = False
           End Sub)
    End Sub

    <Fact>
    Public Sub DroppedMusicPlaysWithNameLengthAndMovingTime()
        Ui(Sub() Raise(Main.Picbk, "OnDragDrop", Drop(Wav)))
        ' The timer and labels change a little after the drop, so the test waits before reading
        ' them.
        Wait(800)
        Assert.True(Ui(Function() Main.TAvi.Enabled))
        Assert.Equal("mov", Ui(Function() BF(BCur).Tag))
        Assert.EndsWith("tone", Ui(Function() Main.Lbsongname.Text))
        ' A 4-second file is expected to show its total length as "0:4.0".
        Assert.Equal("0:4.0", Ui(Function() Main.LbAlltime.Text))
        Assert.NotEqual("0", Ui(Function() Main.Lbmovetime.Text))
        ' A Left above 0 is taken as the progress thumb having moved along its track while
        ' playing.
        Assert.True(Ui(Function() Main.PplayProgress.Left) > 0)
    End Sub

    <Fact>
    Public Sub DroppedPictureShowsFittedOrStretched()
        Ui(Sub() Raise(BF(0), "OnDragDrop", Drop(Png)))
        Assert.Equal("pic", Ui(Function() BF(BCur).Tag))
        Assert.True(Ui(Function() Main.TPic.Enabled And BF(BCur).BackgroundImage IsNot Nothing))
        Dim fitted As Size = Ui(Function() BF(BCur).Size)
        ' Fitting keeps the 400 by 200 picture's proportion, so width over height stays near 2;
        ' choosing "拉伸" then makes the window fill Picbk whatever the ratio, and the choice is
        ' written back to Settings.
        Assert.InRange(fitted.Width / fitted.Height, 1.9, 2.1)
        Ui(Sub() Main.Cb照片样式.SelectedItem = "拉伸")
        Assert.Equal(Ui(Function() Main.Picbk.Size), Ui(Function() BF(BCur).Size))
        Assert.Equal("拉伸", Settings.cb照片样式)
    End Sub

    <Fact>
    Public Sub FadeBringsTheNewItemInOverTheOld()
        Ui(Sub() Main.PlayFile(Png, False))
        Ui(Sub()
               Main.Cb切换效果.SelectedItem = "透明过渡"
               Settings.cb切换速度 = 1
           End Sub)
        Ui(Sub() Main.PlayFile(Wav, False))
        ' With BCur at 0 this picks BF(1), and with BCur at 1 it picks BF(0): the window that held
        ' the picture before the switch.
        Dim oldOne As Form = Ui(Function() BF((BCur + 1) Mod 2))
        ' Right after the switch the fade timer runs while the old window is still visible; once
        ' the timer stops, the old window is hidden and the new one is fully opaque.
        Assert.True(Ui(Function() Main.TMoveAdd.Enabled And oldOne.Visible))
        Assert.True(WaitFor(Function() Not Main.TMoveAdd.Enabled And Not oldOne.Visible))
        Assert.Equal(1.0, Ui(Function() BF(BCur).Opacity))
        Ui(Sub() Main.Cb切换效果.SelectedItem = "无效果")
        ' With "无效果" the switch is immediate: the old window is already hidden and the new one
        ' opaque, with no wait.
        Ui(Sub() Main.PlayFile(Wav, False))
        Assert.False(Ui(Function() BF((BCur + 1) Mod 2).Visible))
        Assert.Equal(1.0, Ui(Function() BF(BCur).Opacity))
    End Sub

    <Fact>
    Public Sub PlayPauseStopSeekVolumeAndMute()
        Ui(Sub() Main.PlayFile(Wav, False))
        Ui(Sub() Raise(Main.ImagePlay, "OnClick", EventArgs.Empty))
        Wait(300)
        ' The player's state is expected to read 4 after the first click and 3 after the second,
        ' so the one button toggles between them.
        Assert.Equal(4, Ui(Function() BVp(BCur).GetState))
        Ui(Sub() Raise(Main.ImagePlay, "OnClick", EventArgs.Empty))
        Wait(300)
        Assert.Equal(3, Ui(Function() BVp(BCur).GetState))
        ' (Width - 16) \ 2 + 8 is the middle of the bar less 8 pixels at each side: with a width
        ' of 216 it gives 100 + 8 = 108, about 2 of the tone's 4 seconds, hence 1500 to 2600 ms.
        Dim x As Integer = Ui(Function() (Main.Pwmp.Width - 16) \ 2 + 8)
        Ui(Sub() Raise(Main.PplayProgressColorBak, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, x, 1, 0)))
        Assert.InRange(Ui(Function() BVp(BCur).GetPlayTime), 1500, 2600)
        ' A click at x 36 on the volume bar is expected to set Settings.Volume to 60; muting then
        ' takes the player's volume to 0, and a second click on the same image unmutes.
        Ui(Sub() Raise(Main.PVolumeColorBak, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 36, 1, 0)))
        Assert.Equal(60, Settings.Volume)
        Ui(Sub() Raise(Main.ImageVolume, "OnClick", EventArgs.Empty))
        Assert.True(Settings.Mute)
        Assert.Equal(0, Ui(Function() BVp(BCur).GetVolume))
        Ui(Sub() Raise(Main.ImageVolume, "OnClick", EventArgs.Empty))
        Assert.False(Settings.Mute)
        ' Stop halts the play timer and resets the moving-time label to "0".
        Ui(Sub() Raise(Main.ImageStop, "OnClick", EventArgs.Empty))
        Assert.False(Ui(Function() Main.TAvi.Enabled))
        Assert.Equal("0", Ui(Function() Main.Lbmovetime.Text))
    End Sub

    <Fact>
    Public Sub DraggingTheThumbSeeksAndTheKnobSetsTheVolume()
        Ui(Sub() Main.PlayFile(Wav, False))
        Ui(Sub()
               ' The thumb is put at Left 0, pressed at x 8 and moved by half the usable width,
               ' (Width - 16) \ 2, which lands near the middle of the 4-second tone: 1800 to 2800
               ' ms once the drag timer has run.
               Main.PplayProgress.Left = 0
               Raise(Main.PplayProgress, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 8, 5, 0))
               Raise(Main.PplayProgress, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 8 + (Main.Pwmp.Width - 16) \ 2, 5, 0))
           End Sub)
        Assert.True(Ui(Function() Main.TplayProgress.Enabled))
        Wait(400)
        Assert.InRange(Ui(Function() BVp(BCur).GetPlayTime), 1800, 2800)
        Ui(Sub()
               ' The knob starts at Left 10, is pressed at x 6 and moved to x 21, 15 pixels on,
               ' which is expected to leave the volume at 50.
               Main.PVolumeProgress.Left = 10
               Raise(Main.PVolumeProgress, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 6, 5, 0))
               Raise(Main.PVolumeProgress, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 21, 5, 0))
           End Sub)
        Wait(400)
        Assert.Equal(50, Settings.Volume)
    End Sub

    <Fact>
    Public Sub EndOfAnItemFollowsPlayModeAndEndEffect()
        ' A 0.6-second file: with Cyc 1 the play timer is still on after 1.5 seconds, so play did
        ' not simply stop at the item's end.
        Dim shortWav As String = MakeWav("short.wav", 0.6)
        Ui(Sub()
               Settings.Cyc = 1
               Main.PlayFile(shortWav, False)
           End Sub)
        Wait(1500)
        Assert.True(Ui(Function() Main.TAvi.Enabled))
        ' With Cyc 0 and PlayEnd 2, the end of the item stops play and shows BkFile, a picture, in
        ' the current window.
        Ui(Sub()
               Settings.Cyc = 0
               Settings.PlayEnd = 2
               Settings.BkFile = Png
           End Sub)
        Assert.True(WaitFor(Function() Not Main.TAvi.Enabled))
        Assert.Equal("pic", Ui(Function() BF(BCur).Tag))
        Ui(Sub()
               ' With PlayEnd 1, a picture that has stayed its 0.5 seconds stops the picture timer
               ' and leaves the window with no image.
               Settings.cb照片停留 = 0.5
               Settings.PlayEnd = 1
               Main.PlayFile(Png, False)
           End Sub)
        Assert.True(WaitFor(Function() Not Main.TPic.Enabled))
        Assert.Null(Ui(Function() BF(BCur).BackgroundImage))
    End Sub

    <Fact>
    Public Sub SettingsControlsAreSavedAndReadAgainAtStart()
        ' Each control writes its setting as soon as it changes: these radio buttons and the speed
        ' box give Cyc 3, PlayEnd 1 and a speed of 0.6.
        Ui(Sub()
               Main.RdOne.Checked = True
               Main.Rdstay.Checked = True
               Main.RdAllcyc.Checked = True
               Main.RdBlack.Checked = True
               Main.Cb切换速度.SelectedItem = "0.6秒"
               Main.Cb照片停留时间.SelectedItem = "3秒"
           End Sub)
        Assert.Equal(3, Settings.Cyc)
        Assert.Equal(1, Settings.PlayEnd)
        ' 0.6! is a Single literal, so the expected value is compared as a Single.
        Assert.Equal(0.6!, Settings.cb切换速度)
        Ui(Sub()
               ' The controls are moved away from the values now set directly in Settings, so
               ' raising OnLoad must put them back to match Settings.
               Main.RdOne.Checked = True
               Main.Cb照片停留时间.SelectedIndex = 0
               Settings.Cyc = 3
               Settings.cb照片停留 = 3
               Raise(Main, "OnLoad", EventArgs.Empty)
               ' TStart is switched off straight after OnLoad, as in the other tests that raise
               ' it.
               Main.TStart.Enabled = False
           End Sub)
        Assert.True(Ui(Function() Main.RdAllcyc.Checked))
        Assert.Equal("3秒", Ui(Function() Main.Cb照片停留时间.SelectedItem))
    End Sub

    <Fact>
    Public Sub LinkFileIsPlayedAndDeleted()
        ' Writing a path into LinkFile.ini is enough for the running program to play that file and
        ' then delete the ini.
        File.WriteAllText(Dirstr & "LinkFile.ini", Png)
        Assert.True(WaitFor(Function() Not File.Exists(Dirstr & "LinkFile.ini")))
        Assert.Equal(Png, Ui(Function() Bavifile))
    End Sub
End Class
