' Handles the playlist reordering buttons, switching between windowed, fullscreen and extended
' (second-screen) display, the seek bar and the transport buttons with their hover images. BCur
' selects which of the paired players BVp and frames BF is active. When ExBk is visible, each
' action on BVp is repeated on the mirror player BexVp, and BexF copies BF on the second screen.
' My.Settings.PlayI holds the index of the playing track and is saved after every change. The
' T1000 timer re-syncs the mode button's label with the real window state on each tick and picks
' up a path handed over through LinkFile.ini.
Imports System.IO


Imports System.Drawing.Imaging
Imports System.Net.Sockets
Partial Public Class Fmain
    Inherits System.Windows.Forms.Form


    Private Sub cmdnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnext.Click
        ' Moves the selected track down one slot by swapping it with its neighbour in both
        ' parallel arrays. The guard allows indexes 0 to Count-2, so it also rejects -1 (no
        ' selection) and the last item.
        Dim i As Int32 = ListSong.SelectedIndex
        If i < ListSong.Items.Count - 1 And i >= 0 Then

            Dim S As String = BaviFileName(i)
            Dim SS As String = BaviFileNameShow(i)

            BaviFileName(i) = BaviFileName(i + 1)
            BaviFileNameShow(i) = BaviFileNameShow(i + 1)

            BaviFileName(i + 1) = S
            BaviFileNameShow(i + 1) = SS

            ' The list shows entries from BaviFileName, not from BaviFileNameShow.
            ListSong.Items.Item(i) = BaviFileName(i)
            ListSong.Items.Item(i + 1) = BaviFileName(i + 1)

            ListSong.SelectedIndex = i + 1

            ' Keeps PlayI on the same track. Example: moving index 2 down while track 3 plays
            ' turns PlayI into 2; if track 2 was the one playing, PlayI becomes 3.
            If My.Settings.PlayI = i Or My.Settings.PlayI = i + 1 Then
                If My.Settings.PlayI = i Then
                    My.Settings.PlayI = i + 1
                    My.Settings.Save()
                Else
                    My.Settings.PlayI = i
                    My.Settings.Save()
                End If
                ' The play marker is redrawn only while the player reports state 3 or 4. Its y is
                ' PlayI*BSongHeight + ListSong.Top + 1, so PlayI 3, height 20 and Top 40 give 101.
                If BVp(BCur).GetState = 3 Or BVp(BCur).GetState = 4 Then
                    Pplay.Location = New Point(2, My.Settings.PlayI * BSongHeight + ListSong.Top + 1)

                End If
            End If
            ' Records that the list order has changed.
            BsongChange = True
        End If
    End Sub

    Private Sub cmdpre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdpre.Click
        Dim i As Int32 = ListSong.SelectedIndex
        ' Mirror of cmdnext_Click, moving up. i > 0 excludes both the first item and -1 (no
        ' selection).
        If i > 0 Then

            Dim S As String = BaviFileName(i)
            Dim SS As String = BaviFileNameShow(i)

            BaviFileName(i) = BaviFileName(i - 1)
            BaviFileNameShow(i) = BaviFileNameShow(i - 1)

            BaviFileName(i - 1) = S
            BaviFileNameShow(i - 1) = SS

            ListSong.Items.Item(i) = BaviFileName(i)
            ListSong.Items.Item(i - 1) = BaviFileName(i - 1)

            ListSong.SelectedIndex = i - 1

            If My.Settings.PlayI = i Or My.Settings.PlayI = i - 1 Then
                If My.Settings.PlayI = i Then
                    My.Settings.PlayI = i - 1
                    My.Settings.Save()
                Else
                    My.Settings.PlayI = i
                    My.Settings.Save()
                End If
                If BVp(BCur).GetState = 3 Or BVp(BCur).GetState = 4 Then
                    Pplay.Location = New Point(2, My.Settings.PlayI * BSongHeight + ListSong.Top + 1)

                End If
            End If
            BsongChange = True
        End If
    End Sub

    Private Sub ToolSecondShowFull_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolSecondShowFull.ButtonClick
        ' The button's own text stands for the current mode. Each branch calls the matching menu
        ' handler only if the form is really in the state that the text implies, so a stale label
        ' does nothing.
        If ToolSecondShowFull.Text = "退出全屏" Or ToolSecondShowFull.Text = "退出扩展" Then
            If ExBk.Visible Or Me.FormBorderStyle = FormBorderStyle.None Then
                窗口模式ToolStripMenuItem_Click(Nothing, Nothing)
            End If
        Else
            If ToolSecondShowFull.Text = "全屏显示" Then
                If Me.FormBorderStyle <> FormBorderStyle.None And Not ExBk.Visible Then
                    全屏显示ToolStripMenuItem_Click(Nothing, Nothing)
                End If
            Else
                If ToolSecondShowFull.Text = "扩展显示" Then
                    If (Screen.AllScreens.Count > 1) And Not ExBk.Visible Then
                        扩展显示ToolStripMenuItem_Click(Nothing, Nothing)
                    End If
                End If
            End If


        End If
    End Sub
    Private Sub T1000_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T1000.Tick

        ' Drops out of extended mode if the second screen is gone or BscrA is no longer the
        ' primary screen.
        If ExBk.Visible And (Screen.AllScreens.Count < 2 Or BscrA.Primary = False) Then
            窗口模式ToolStripMenuItem_Click(Nothing, Nothing)
        Else
            ' Rewrites the mode button on every tick. The label reads exit while the form is
            ' borderless or extended, extended display when several screens exist, and fullscreen
            ' otherwise.
            If ExBk.Visible Or Me.FormBorderStyle = FormBorderStyle.None Then
                ToolSecondShowFull.Image = 窗口模式ToolStripMenuItem.Image
                ToolSecondShowFull.Text = IIf(ExBk.Visible, "退出扩展", "退出全屏")
                ToolSecondShowFull.ToolTipText = IIf(ExBk.Visible, "退出扩展 Esc", "退出全屏 Esc")
            Else
                If Screen.AllScreens.Count > 1 And Not ExBk.Visible Then
                    ToolSecondShowFull.Image = 扩展显示ToolStripMenuItem.Image
                    ToolSecondShowFull.Text = "扩展显示"
                    ToolSecondShowFull.ToolTipText = "扩展显示 F5"
                    ' Clears the size lock that extended mode sets on the form.
                    Me.MaximumSize = New Point(0, 0)
                    Me.MinimumSize = New Point(0, 0)
                Else
                    ToolSecondShowFull.Image = 全屏显示ToolStripMenuItem.Image
                    ToolSecondShowFull.Text = "全屏显示"
                    ToolSecondShowFull.ToolTipText = "全屏显示 F5"

                    Me.MaximumSize = New Point(0, 0)
                    Me.MinimumSize = New Point(0, 0)
                End If
            End If
        End If
        ' When focus moves to one of the BF frames in windowed mode, the main form takes it back.
        If System.Windows.Forms.Form.ActiveForm Is BF(0) Or System.Windows.Forms.Form.ActiveForm Is BF(1) Then
            If Not Me.FormBorderStyle = FormBorderStyle.None Then
                Me.Activate()
            End If
        End If
        ' LinkFile.ini holds a path to play. After it is handled the file is deleted, so it is
        ' acted on once; a failed delete is ignored, and the file is then read again on a later
        ' tick.
        If My.Computer.FileSystem.FileExists(Dirstr & "LinkFile.ini") Then
            Dim st As String = File.ReadAllText(Dirstr & "LinkFile.ini")
            If My.Computer.FileSystem.FileExists(st) Then
                PlayFile(st, False)
            End If
            ' Setting TopMost on and then off brings the window to the front without leaving it
            ' topmost.
            TopMost = True
            TopMost = False
            Me.Activate()
            Try
                File.Delete(Dirstr & "LinkFile.ini")
            Catch ex As Exception

            End Try
        End If

    End Sub

    Private Sub MFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MFull.Click
        ToolSecondShowFull_ButtonClick(Nothing, Nothing)
    End Sub

    Public Sub 扩展显示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 扩展显示ToolStripMenuItem.Click
        ' BscrA takes whichever of the first two screens is primary, and BscrB the other. With a
        ' single screen BscrB is Nothing and the block below is skipped.
        BscrCount = Screen.AllScreens.Length
        If BscrCount > 1 Then
            If Screen.AllScreens(0).Primary Then
                BscrA = Screen.AllScreens(0)
                BscrB = Screen.AllScreens(1)
            Else
                BscrA = Screen.AllScreens(1)
                BscrB = Screen.AllScreens(0)
            End If
        Else
            BscrA = Screen.AllScreens(0)
            BscrB = Nothing
        End If
        If (Not ExBk.Visible) And (BscrCount > 1) Then

            ' ExShowTrue makes sure ExBk and the two BexF frames are shown, with their owners,
            ' only once. Later entries just make ExBk visible again.
            If Not ExShowTrue Then
                ExBk.Show(Me)
                ExBk.Visible = True
                BexF(0).Show(ExBk)
                BexF(1).Show(ExBk)
                ExShowTrue = True
            Else
                ExBk.Visible = True
            End If
            ' With CkOp checked the backdrop is fully transparent; otherwise it is opaque.
            ExBk.Opacity = IIf(CkOp.Checked = True, 0, 1)
            BexF(0).Visible = BF(0).Visible
            BexF(1).Visible = BF(1).Visible
            ExBk.Location = BscrB.Bounds.Location
            ExBk.Size = BscrB.Bounds.Size
            ' Mirror opacity is the main frame's opacity scaled by Biex.
            BexF(0).Opacity = BF(0).Opacity * Biex
            BexF(1).Opacity = BF(1).Opacity * Biex


            BexF(BCur).BringToFront()
            ' The inactive mirror frame covers the whole second screen.
            BexF((BCur + 1) Mod 2).Location = ExBk.Location
            BexF((BCur + 1) Mod 2).Size = ExBk.Size
            ' Photo mode copies the current image. The style setting 拉伸 stretches the frame to
            ' fill the screen; any other style keeps the aspect ratio.
            If BF(BCur).Tag = "pic" Then
                If BF(BCur).BackgroundImage Is Nothing Then
                    BexF(BCur).BackgroundImage = Nothing
                Else
                    BexF(BCur).BackgroundImage = BF(BCur).BackgroundImage

                End If
                If My.Settings.cb照片样式 = "拉伸" Then

                    BexF(BCur).Size = ExBk.Size
                    BexF(BCur).Location = ExBk.Location
                Else


                    ' Fits the frame inside the screen. If the screen is relatively wider, heights
                    ' match; otherwise widths match. Example: a 1920x1080 screen and an 800x800
                    ' frame give 1080x1080.
                    If ExBk.Width / ExBk.Height > BF(BCur).Width / BF(BCur).Height Then
                        BexF(BCur).Size = New Point(BF(BCur).Width * ExBk.Height / BF(BCur).Height, ExBk.Height)


                    Else
                        BexF(BCur).Size = New Point(ExBk.Width, BF(BCur).Height * ExBk.Width / BF(BCur).Width)

                    End If
                    ' Centres the fitted frame on the second screen. Continuing the example, left
                    ' = screen left + (1920-1080)/2 = +420, and top is offset by 0.
                    BexF(BCur).Location = New Point(BscrB.Bounds.Left + (ExBk.Width - BexF(BCur).Width) / 2, BscrB.Bounds.Top + (ExBk.Height - BexF(BCur).Height) / 2)
                End If

            End If
            If BF(BCur).Tag = "mov" Then
                BexF(BCur).Location = ExBk.Location
                BexF(BCur).Size = ExBk.Size
                ' For video in state 3 or 4, the mirror opens the same file in BexF at the
                ' screen's aspect (for example "1920:1080"), muted, seeked to the main player's
                ' time, and paused when the main player is in state 4.
                If BVp(BCur).GetState = 3 Or BVp(BCur).GetState = 4 Then
                    BexVp(BCur).SetRenderWindow(BexF(BCur).Handle)
                    BexVp(BCur).SetRatio(ExBk.Width & ":" & ExBk.Height)
                    BexVp(BCur).PlayFile(Bavifile)
                    BexVp(BCur).SetVolume(0)
                    BexVp(BCur).SetPlayTime(BVp(BCur).GetPlayTime)
                    If BVp(BCur).GetState = 4 Then
                        BexVp(BCur).Pause()
                    End If

                Else


                End If

            End If
            PanEX.BringToFront()
            PanEX.Visible = True

            ' Locks the main form's size while extended mode is on.
            Me.MaximumSize = Me.Size
            Me.MinimumSize = Me.Size
        End If
        ' The exit label is set even when the block above was skipped, for example with only one
        ' screen present.
        ToolSecondShowFull.Image = Image.FromFile(Dirstr & "ico/ExitFull.png")
        ToolSecondShowFull.Text = "退出扩展"
        ToolSecondShowFull.ToolTipText = "退出扩展 Esc"
        MFull.Text = ToolSecondShowFull.Text
        MFull.Image = ToolSecondShowFull.Image
        Me.Activate()
    End Sub
    Public Sub 全屏显示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全屏显示ToolStripMenuItem.Click
        ToolSecondShowFull.Image = Image.FromFile(Dirstr & "ico/ExitFull.png")
        ToolSecondShowFull.Text = "退出全屏"
        ToolSecondShowFull.ToolTipText = "退出全屏 Esc"
        MFull.Text = ToolSecondShowFull.Text
        MFull.Image = ToolSecondShowFull.Image
        ' Hides the control panels so the picture area fills the borderless window.
        Pwmp.Visible = False
        PanRightBox.Visible = False
        PCtrlS.Visible = False

        ' Returning to Normal before removing the border and maximizing makes the maximize apply
        ' to the borderless window.
        Me.WindowState = FormWindowState.Normal
        Me.FormBorderStyle = FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        PanEX.Visible = False
        TopMost = True
        Picbk.BringToFront()


    End Sub

    Public Sub 窗口模式ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 窗口模式ToolStripMenuItem.Click
        ' The choice of label checks ExFA.Visible, not ExBk.
        If (Screen.AllScreens.Count > 1) And Not ExFA.Visible Then
            ToolSecondShowFull.Image = Image.FromFile(Dirstr & "ico/ExitFull.png")
            ToolSecondShowFull.Text = "扩展显示"
            ToolSecondShowFull.ToolTipText = "扩展显示 F5"
        Else

            ToolSecondShowFull.Image = 全屏显示ToolStripMenuItem.Image
            ToolSecondShowFull.Text = "全屏显示"
            ToolSecondShowFull.ToolTipText = "全屏显示 F5"
        End If
        Me.MaximumSize = New Point(0, 0)
        Me.MinimumSize = New Point(0, 0)
        ' A borderless form means fullscreen, so the border, panels and TopMost are restored.
        ' Otherwise extended mode is torn down: the mirror players stop and all mirror windows
        ' hide.
        If Me.FormBorderStyle = FormBorderStyle.None Then
            Me.WindowState = FormWindowState.Normal
            Me.FormBorderStyle = FormBorderStyle.Sizable
            TopMost = False
            PCtrlS.Visible = True
            Pwmp.Visible = True
            PanRightBox.Visible = True
        Else

            BexVp(0).Stop()
            BexVp(1).Stop()
            BexF(0).Visible = False
            BexF(1).Visible = False

            ExBk.Visible = False
        End If
        MFull.Text = ToolSecondShowFull.Text
        MFull.Image = ToolSecondShowFull.Image
        PanEX.Visible = False


    End Sub

    Private Sub PplayProgress_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PplayProgress.LocationChanged
        ' The filled part of the bar follows the thumb, extending 4 pixels past its left edge.
        PplayProgressColor.Width = PplayProgress.Left + 4
    End Sub

    Private Sub PplayProgress_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PplayProgress.MouseEnter
        ' A missing image file is ignored, and the thumb keeps its current image.
        On Error Resume Next
        PplayProgress.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/PlayProgressDown.png")
    End Sub

    Private Sub PplayProgress_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PplayProgress.MouseLeave
        On Error Resume Next
        PplayProgress.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/PlayProgress.png")

    End Sub

    ''' <summary>
    ''' Seeks once after the thumb moves, then disables itself. The track is Pwmp.Width less the
    ''' thumb's width long.
    ''' Width 416, left 200 and duration 120 s give 60 s.
    ''' </summary>
    Private Sub TplayProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TplayProgress.Tick
        ' Seeks only when the thumb's time and the player's time differ by more than half a
        ' second. This avoids re-seeking from rounding alone.
        If Math.Abs(BVp(BCur).GetPlayTime - PplayProgress.Left / (Pwmp.Width - PplayProgress.Width) * BVp(BCur).Duration) > 0.5 Then
            BVp(BCur).SetPlayTime(PplayProgress.Left / (Pwmp.Width - PplayProgress.Width) * BVp(BCur).Duration)
            If ExBk.Visible Then
                ' Keeps the mirror player at the same position while extended mode is shown.
                BexVp(BCur).SetPlayTime(PplayProgress.Left / (Pwmp.Width - PplayProgress.Width) * BVp(BCur).Duration)
            End If
        End If
        ' Runs once per arming; whatever enables the timer has to enable it again.
        TplayProgress.Enabled = False

    End Sub
    Private Sub PplayProgressColor_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PplayProgressColor.MouseClick, PplayProgressColorBak.MouseClick
        ' Seeking is allowed only while the player is in state 3 or 4 with a positive duration,
        ' which also rules out dividing into a zero-length track.
        If (BVp(BCur).GetState = 3 Or BVp(BCur).GetState = 4) And BVp(BCur).Duration > 0 Then
            ' Subtracting 8 centres the thumb on the click. The lines below clamp it to the range
            ' 0 to Pwmp.Width - PplayProgress.Width.
            PplayProgress.Left = e.X - 8
            If PplayProgress.Left < 0 Then PplayProgress.Left = 0
            If PplayProgress.Left > Pwmp.Width - PplayProgress.Width Then PplayProgress.Left = Pwmp.Width - PplayProgress.Width
            BVp(BCur).SetPlayTime(PplayProgress.Left / (Pwmp.Width - PplayProgress.Width) * BVp(BCur).Duration)
            If ExBk.Visible Then
                BexVp(BCur).SetPlayTime(PplayProgress.Left / (Pwmp.Width - PplayProgress.Width) * BVp(BCur).Duration)
            End If
        End If

    End Sub

    Private Sub ImageStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageStop.Click
        ' Stops video when the video timer runs, or when a movie sits in state 4. Both the time
        ' label and the thumb are reset to zero.
        If TAvi.Enabled Or (BVp(BCur).GetState() = 4 And BF(BCur).Tag = "mov") Then
            TAvi.Enabled = False
            BVp(BCur).Stop()
            If ExBk.Visible Then
                BexVp(BCur).Stop()
            End If
            Lbmovetime.Text = "0"
            PplayProgress.Left = 0
            ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/play.png")
        End If
        ' Stops the photo slideshow when its timer runs, or when a photo is part-way through its
        ' dwell count (above 0 and below cb照片停留). The shown image is cleared on both screens.
        If TPic.Enabled Or (BpicTimeN > 0 And BpicTimeN < My.Settings.cb照片停留 And BF(BCur).Tag = "pic") Then
            TPic.Enabled = False
            BpicTimeN = 0
            BF(BCur).BackgroundImage = Nothing
            If ExBk.Visible Then
                BexF(BCur).BackgroundImage = Nothing
            End If
            Lbmovetime.Text = "0"
            PplayProgress.Left = 0
            ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/play.png")
        End If

    End Sub
    ''' <summary>
    ''' 0 shows the play icon and any other value shows the pause icon. If the icon file is missing,
    ''' the current image stays.
    ''' </summary>
    Public Sub PimagePlayPause(ByVal i As Int32)
        If i = 0 Then
            If My.Computer.FileSystem.FileExists(Dirstr & "ico/wmp/play.png") Then
                ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/play.png")
            End If
        Else
            If My.Computer.FileSystem.FileExists(Dirstr & "ico/wmp/pause.png") Then
                ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/pause.png")
            End If
        End If

    End Sub
    Public Sub ImagePlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImagePlay.Click
        ' For a movie: a running timer means pause; state 4 means resume; any other state replays
        ' Bavifile from the start through PlayFile, with the same IsBkFile flag.
        If BF(BCur).Tag = "mov" Then
            If TAvi.Enabled Then
                TAvi.Enabled = False
                BVp(BCur).Pause()
                If ExBk.Visible Then
                    BexVp(BCur).Pause()
                End If
                PimagePlayPause(0)
            Else
                If BVp(BCur).GetState = 4 Then
                    TAvi.Enabled = True
                    BVp(BCur).Play()
                    If ExBk.Visible Then
                        BexVp(BCur).Play()
                    End If

                    PimagePlayPause(1)
                Else
                    If My.Computer.FileSystem.FileExists(Bavifile) Then
                        PlayFile(Bavifile, IsBkFile)
                    End If
                End If

            End If
        Else
            ' For a photo: a running dwell timer pauses; a part-way dwell count resumes; otherwise
            ' the file is opened again.
            If BF(BCur).Tag = "pic" Then
                If TPic.Enabled Then
                    TPic.Enabled = False
                    PimagePlayPause(0)
                Else
                    If BpicTimeN < My.Settings.cb照片停留 And BpicTimeN > 0 Then
                        TPic.Enabled = True
                        PimagePlayPause(1)
                    Else
                        If My.Computer.FileSystem.FileExists(Bavifile) Then
                            PlayFile(Bavifile, IsBkFile)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub ImageLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageLeft.Click
        If ListSong.Items.Count > 1 Then
            ' Steps back with wrap-around: from index 0, PlayI becomes -1 and then Count-1. It
            ' needs at least two tracks.
            My.Settings.PlayI = My.Settings.PlayI - 1
            My.Settings.Save()
            If My.Settings.PlayI < 0 Then
                My.Settings.PlayI = ListSong.Items.Count - 1
                My.Settings.Save()
            End If
            ListSong.SelectedIndex = My.Settings.PlayI

            ' Reuses the list's double-click handler to start the newly selected track.
            ListSong_DoubleClick(ListSong, Nothing)


        End If
    End Sub
    ''' <summary>
    ''' Also handles MouseUp, so the hover image returns after a click; the leave handler also takes
    ''' MouseDown and shows the pressed image.
    ''' </summary>
    Private Sub ImageLeft_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageLeft.MouseUp, ImageLeft.MouseEnter
        ImageLeft.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/LeftMove.png")

    End Sub

    Private Sub ImageLeft_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageLeft.MouseLeave, ImageLeft.MouseDown
        ImageLeft.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/LeftDown.png")
    End Sub

    Private Sub ImageRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageRight.Click
        If ListSong.Items.Count > 1 Then
            ' Steps forward with wrap-around: with 5 tracks, PlayI 4 goes to 5 and then to 0.
            My.Settings.PlayI = My.Settings.PlayI + 1
            My.Settings.Save()
            If My.Settings.PlayI >= ListSong.Items.Count Then
                My.Settings.PlayI = 0
                My.Settings.Save()
            End If
            ListSong.SelectedIndex = My.Settings.PlayI
            ListSong_DoubleClick(ListSong, Nothing)


        End If

    End Sub

    Private Sub ImageRight_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageRight.MouseUp, ImageRight.MouseEnter
        ImageRight.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/RightMove.png")
    End Sub

    Private Sub ImageRight_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageRight.MouseLeave, ImageRight.MouseDown

        ImageRight.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/RightDown.png")
    End Sub

    Private Sub ImageVolume_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageVolume.MouseEnter
        ' The hover image follows the saved mute state, so it matches whatever the volume control
        ' last set.
        If My.Settings.Mute Then
            ImageVolume.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/VolumeNoMove.png")
        Else
            ImageVolume.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/VolumeYesMove.png")

        End If


    End Sub

    Private Sub ImageVolume_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageVolume.MouseLeave

        If My.Settings.Mute Then
            ImageVolume.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/VolumeNoDown.png")
        Else
            ImageVolume.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/VolumeYesDown.png")
        End If

    End Sub



End Class
