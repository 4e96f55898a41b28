' Handles the main form's control-panel events and saves most choices to My.Settings. These cover
' the volume button and slider, the play, stop and background-file button images, the playback
' option buttons and combo boxes, choosing and snapshotting a background file, re-laying out the
' picture area, rotating photos and switching playlists. Two player slots (BVp) and two display
' windows (BF) are shared; the current one is at BCur and the other at (BCur + 1) Mod 2. Several
' timers (TimerVolume, TBkimage, TReSize, TPause) do deferred work once and then disable
' themselves. The Loaded flag keeps handlers from writing settings while the form is still being
' initialised.
Imports System.Threading, System.ComponentModel
Imports System.Text,System.IO

Partial Public Class Fmain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles mute. Muting zeroes the player but leaves My.Settings.Volume untouched, so unmuting
    ''' can restore the earlier level.
    ''' </summary>
    Private Sub ImageVolume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageVolume.Click
        If My.Settings.Mute Then
            ImageVolume.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/VolumeYesDown.png")
            ' A stored volume below 1 would unmute to silence, so it falls back to 40. For
            ' example, Volume 0 becomes 40 and the knob moves to Left 20.
            My.Settings.Volume = IIf(My.Settings.Volume < 1, 40, My.Settings.Volume)
            BVp(BCur).SetVolume(My.Settings.Volume)
            My.Settings.Mute = False
            My.Settings.Save()
            ' The knob position is the volume halved, which is the inverse of the Left * 2 in
            ' TimerVolume_Tick. Moving it also raises LocationChanged, which resizes the coloured
            ' fill.
            PVolumeProgress.Left = My.Settings.Volume / 2
        Else
            ImageVolume.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/VolumeNoDown.png")
            My.Settings.Mute = True
            My.Settings.Save()
            BVp(BCur).SetVolume(0)
            ' Both slots are silenced so the idle player stays quiet too, but unmuting only
            ' restores the current slot.
            BVp((BCur + 1) Mod 2).SetVolume(0)
        End If
    End Sub
    ''' <summary>
    ''' MouseUp shares the hover image with MouseEnter, and MouseDown shares the pressed image with
    ''' MouseLeave.
    ''' </summary>
    Private Sub ImageStop_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageStop.MouseUp, ImageStop.MouseEnter
        ImageStop.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/StopMove.png")
    End Sub
    Private Sub ImageStop_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageStop.MouseLeave, ImageStop.MouseDown
        ImageStop.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/StopDown.png")
    End Sub
    ''' <summary>
    ''' In these four handlers, a running TAvi or TPic timer is what selects the pause images over
    ''' the play images.
    ''' </summary>
    Private Sub ImagePlay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImagePlay.MouseDown
        If TAvi.Enabled Or TPic.Enabled Then
            ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/pausedown.png")
        Else
            ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/playdown.png")
        End If
    End Sub
    Private Sub ImagePlay_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImagePlay.MouseEnter
        If TAvi.Enabled Or TPic.Enabled Then
            ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/pausemove.png")
        Else
            ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/playmove.png")
        End If
    End Sub
    Private Sub ImagePlay_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImagePlay.MouseLeave
        If TAvi.Enabled Or TPic.Enabled Then
            ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/pause.png")
        Else
            ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/play.png")
        End If
    End Sub
    Private Sub ImagePlay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImagePlay.MouseUp
        If TAvi.Enabled Or TPic.Enabled Then
            ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/pausemove.png")
        Else
            ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/playmove.png")
        End If
    End Sub

    Private Sub PVolumeProgress_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PVolumeProgress.LocationChanged
        ' The coloured fill ends 4 pixels past the knob's left edge, so it follows the knob as it
        ' moves.
        PVolumeColor.Width = PVolumeProgress.Left + 4
    End Sub
    Private Sub PVolumeProgress_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PVolumeProgress.MouseEnter
        ' A missing image file then leaves the previous background in place instead of raising an
        ' error.
        On Error Resume Next
        PVolumeProgress.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/VolumeProgressDown.png")
    End Sub
    Private Sub PVolumeProgress_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PVolumeProgress.MouseLeave
        On Error Resume Next
        PVolumeProgress.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/VolumeProgress.png")
    End Sub
    Private Sub PVolumeColorBak_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PVolumeColorBak.MouseClick
        ' Subtracting 6 puts the knob near the click point. It is then clamped to the range 0 to
        ' Pwmp.Width minus the knob width, so a click at X = 3 gives -3, which becomes 0.
        PVolumeProgress.Left = e.X - 6
        If PVolumeProgress.Left < 0 Then PVolumeProgress.Left = 0
        If PVolumeProgress.Left > (Pwmp.Width - PVolumeProgress.Width) Then PVolumeProgress.Left = Pwmp.Width - PVolumeProgress.Width
        ' Calls the tick directly so the new volume applies at once; the tick also switches
        ' TimerVolume off.
        TimerVolume_Tick(Nothing, Nothing)
    End Sub
    Private Sub TimerVolume_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVolume.Tick
        ' The volume is twice the knob's Left, so Left 35 gives 70.
        BVp(BCur).SetVolume(PVolumeProgress.Left * 2)
        My.Settings.Volume = PVolumeProgress.Left * 2
        My.Settings.Save()
        ' The mute flag and icon follow the level the player reports back, so dragging the knob to
        ' 0 shows the muted state.
        If BVp(BCur).GetVolume = 0 Then
            ImageVolume.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/VolumeNoDown.png")
            My.Settings.Mute = True
            My.Settings.Save()
        Else
            ImageVolume.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/VolumeYesDown.png")
            My.Settings.Mute = False
            My.Settings.Save()
        End If
        TimerVolume.Enabled = False
    End Sub
    Private Sub RdOne_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdOne.CheckedChanged, RdAll.CheckedChanged, RdOneCyc.CheckedChanged, RdAllcyc.CheckedChanged
        ' CheckedChanged fires for both the button losing its check and the one gaining it; only
        ' the newly checked button writes its Tag value. No Save call is made here.
        If Loaded And sender.checked Then My.Settings.Cyc = Val(sender.tag)
    End Sub
    Private Sub Rdstay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rdstay.CheckedChanged, RdBlack.CheckedChanged, RdtoFile.CheckedChanged
        If Loaded And sender.checked Then My.Settings.PlayEnd = Val(sender.tag)
    End Sub
    Private Sub Cb切换效果_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb切换效果.SelectedIndexChanged
        If Loaded Then
            My.Settings.cb切换效果 = Cb切换效果.SelectedItem
            My.Settings.Save()
        End If
    End Sub
    Private Sub Cb切换速度_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb切换速度.SelectedIndexChanged
        If Loaded Then
            ' Val keeps the leading number in the item text and gives 0 when there is none.
            My.Settings.cb切换速度 = Val(Cb切换速度.SelectedItem)
            My.Settings.Save()
        End If
    End Sub
    Private Sub Cb照片停留时间_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb照片停留时间.SelectedIndexChanged
        If Loaded Then
            My.Settings.cb照片停留 = Val(Cb照片停留时间.SelectedItem)
            My.Settings.Save()
            ' intime is in tenths of a second. It is shown as minutes, seconds and tenths: 75
            ' gives 750, so 750 \ 600 = 1, (750 Mod 600) \ 10 = 15 and 750 Mod 10 = 0, which reads
            ' "1:15.0".
            Dim intime As Single = My.Settings.cb照片停留 * 10
            LbAlltime.Text = CLng(intime) \ 600 & ":" & CLng(intime Mod 600) \ 10 & "." & Int(intime Mod 10)
        End If
    End Sub
    Private Sub Cb照片样式_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb照片样式.SelectedIndexChanged
        If Loaded Then
            My.Settings.cb照片样式 = Cb照片样式.SelectedItem
            My.Settings.Save()
            ' A photo on display is refitted. The file is reloaded to get its native
            ' width-to-height ratio.
            If BF(BCur).Tag = "pic" Then
                Dim picImage As Image = Image.FromFile(Bavifile)
                ' "拉伸" fills Picbk. Any other style fits the photo inside Picbk: with Picbk
                ' 800x600 and a 1000x500 image, 1.33 > 2 is false, so the size is 800x400 and it
                ' sits (600 - 400) / 2 = 100 down.
                If My.Settings.cb照片样式 = "拉伸" Then
                    BF(BCur).Size = Picbk.Size
                ElseIf Picbk.Width / Picbk.Height > picImage.Width / picImage.Height Then
                    BF(BCur).Size = New Point(picImage.Width * Picbk.Height / picImage.Height, Picbk.Height)
                Else
                    BF(BCur).Size = New Point(Picbk.Width, picImage.Height * Picbk.Width / picImage.Width)
                End If
                ' BF is positioned in screen coordinates worked out from Picbk, so it is placed
                ' relative to the screen rather than as a child of this form.
                BF(BCur).Location = New System.Drawing.Point(Me.PointToScreen(Picbk.Location).X + (Picbk.Width - BF(BCur).Width) / 2, Me.PointToScreen(Picbk.Location).Y + (Picbk.Height - BF(BCur).Height) / 2)
                ' Releases the image loaded only for measuring.
                picImage.Dispose()
            End If
        End If
    End Sub

    Private Sub PicBkFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBkFile.Click
        OpenPic.FilterIndex = 1
        OpenPic.Filter = "视频·图片|" & ExMovieString & ExPicString
        If My.Computer.FileSystem.FileExists(My.Settings.BkFile) Then
            OpenPic.InitialDirectory = System.IO.Path.GetDirectoryName(My.Settings.BkFile)
            OpenPic.FileName = My.Settings.BkFile
        Else
            OpenPic.FileName = ""
        End If
        Dim ipos As Integer
        Dim iExt As String
        If OpenPic.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Scans back to the last backslash so the folder is remembered as the starting
            ' directory for the next dialog.
            ipos = Len(OpenPic.FileName)
            Do While ipos >= 2
                If Mid(OpenPic.FileName, ipos, 1) = "\" Then
                    OpenPic.InitialDirectory = Strings.Left(OpenPic.FileName, ipos - 1)
                    Exit Do
                End If
                ipos -= 1
            Loop
            ' The extension keeps its dot and is lowercased. With no dot, InStrRev gives 0 and Max
            ' makes it 1, so the whole name is tested. The test is a substring search within the
            ' combined extension string.
            iExt = LCase(Mid(OpenPic.FileName, Math.Max(InStrRev(OpenPic.FileName, "."), 1)))
            If InStr(ExMovieString & ExPicString, iExt) > 0 Then
                DoBkfile(OpenPic.FileName, iExt)
            Else
                MsgBox("不支持的文件格式：" & iExt & "!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Of several dropped files, only the first with an accepted extension is used.
    ''' </summary>
    Private Sub PicBkFile_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PicBkFile.DragDrop, PicbkfileBox.DragDrop
        Dim dragdropfile As String()
        Dim iext As String
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            dragdropfile = e.Data.GetData(DataFormats.FileDrop)
            For i As Integer = 0 To dragdropfile.Length - 1
                iext = LCase(Mid(dragdropfile(i), Math.Max(InStrRev(dragdropfile(i), "."), 1)))
                If InStr(ExMovieString & ExPicString, iext) > 0 Then
                    DoBkfile(dragdropfile(i), iext)
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' A video is loaded into the idle slot, rendering into PicbkfileBox, and TBkimage later
    ''' captures a frame from it. A picture is shown directly. Any exception is swallowed, so a
    ''' failure before BkFile is set leaves the saved choice unchanged.
    ''' </summary>
    Private Sub DoBkfile(ByVal iFile As String, ByVal iext As String)
        Dim iBvno As Integer
        Try
            If InStr(ExMovieString, iext) > 0 Then
                iBvno = (BCur + 1) Mod 2
                BVp(iBvno).SetRenderWindow(PicbkfileBox.Handle)
                BVp(iBvno).SetRatio(PicBkFile.Width & ":" & PicBkFile.Height)
                BVp(iBvno).PlayFile(iFile)
                ' Seeks to 2500 in the player's time units, but only when the video is longer than
                ' that, so short clips stay at their start.
                If BVp(iBvno).Duration > 2500 Then
                    BVp(iBvno).SetPlayTime(2500)
                    If ExBk.Visible Then BexVp(iBvno).SetPlayTime(2500)
                End If
                ' The Tag carries the slot number to TBkimage_Tick, which stops that player after
                ' the capture.
                TBkimage.Tag = CStr(iBvno)
                TBkimage.Enabled = True
            Else
                PicbkfileBox.BackgroundImage = Ximage(Image.FromFile(iFile))
                TBkFile.Image = Ximage(Image.FromFile(iFile))
                My.Settings.BkFileJpg = iFile
                ' When IsBkFile is set, the chosen picture is also passed to PlayFile with True.
                If IsBkFile Then PlayFile(iFile, True)
            End If
            My.Settings.BkFile = iFile
            My.Settings.Save()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The border style shows pressed (2), hover (1) and normal (0) states.
    ''' </summary>
    Private Sub PicBkFile_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBkFile.MouseDown
        PicBkFile.BorderStyle = 2
    End Sub
    Private Sub PicBkFile_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBkFile.MouseEnter
        PicBkFile.BorderStyle = 1
    End Sub
    Private Sub PicBkFile_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBkFile.MouseLeave
        PicBkFile.BorderStyle = 0
    End Sub
    Private Sub PicBkFile_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicBkFile.MouseUp
        PicBkFile.BorderStyle = 1
    End Sub
    
    ''' <summary>
    ''' Captures the video frame by copying screen pixels where PicbkfileBox sits. The capture
    ''' therefore has to happen before the player is stopped. The snapshot is saved as AivbkFile.jpg
    ''' under Dirstr and recorded as BkFileJpg.
    ''' </summary>
    Private Sub TBkimage_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBkimage.Tick
        Dim s As New Point(PicBkFile.Width - 1, PicBkfile.Height - 1)
        Dim baBMP As Image = New Bitmap(PicBkFile.Width, PicBkfile.Height)
        Dim baGR As Graphics = Graphics.FromImage(baBMP)
        ' The screen X adds PanRightBox's screen position, GroupEnd.Left and PicbkfileBox.Left,
        ' and the Y adds GroupEnd's screen position and PicbkfileBox.Top, following the containers
        ' down to the box.
        baGR.CopyFromScreen(Me.PointToScreen(PanRightBox.Location).X + GroupEnd.Left + PicbkfileBox.Left, Me.PointToScreen(GroupEnd.Location).Y + PicbkfileBox.Top, 0, 0, s)
        baGR.Dispose()
        BVp(Val(TBkimage.Tag)).Stop()
        PicbkfileBox.BackgroundImage = baBMP
        TBkFile.Image = baBMP
        baBMP.Save(Dirstr & "AivbkFile.jpg")
        My.Settings.BkFileJpg = Dirstr & "AivbkFile.jpg"
        My.Settings.Save()
        If IsBkFile Then PlayFile(My.Settings.BkFile, True)
        TBkimage.Enabled = False
    End Sub
    Private Sub Picbk_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picbk.MouseDown
        ' A right click opens MainMenu at the cursor.
        If e.Button = MouseButtons.Right Then MainMenu.Show(MousePosition)
    End Sub
    Private Sub PanList_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanList.Paint
    End Sub

    Private Sub ListSong_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListSong.SelectedIndexChanged
    End Sub
    Private Sub BtShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtShow.Click
        ' Any parent taller than 50 counts as expanded. It collapses to the button's own height,
        ' or expands to 295.
        If BtShow.Parent.Height > 50 Then
            BtShow.Parent.Height = BtShow.Height
            BtShow.Text = "控制面板 ▼"
        Else
            BtShow.Parent.Height = 295
            BtShow.Text = "控制面板 ▲"
        End If
    End Sub

    ''' <summary>
    ''' A one-shot timer that calls ImagePlay_Click once and then stops itself.
    ''' </summary>
    Private Sub TPause_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPause.Tick
        ImagePlay_Click(Nothing, Nothing)
        TPause.Enabled = False
    End Sub
    Private Sub Picbk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picbk.Click
    End Sub
    Private Sub TReSize_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TReSize.Tick
        Dim ibvno As Integer, istate As Single, itime As Single
        ' Skipping the minimised state avoids laying out against a collapsed client area, and
        ' Loaded keeps this from running before start-up finishes.
        If Me.WindowState <> FormWindowState.Minimized And Loaded Then
            ' The full-screen state is read from the menu item's text; in full screen Picbk covers
            ' the whole form.
            If ToolSecondShowFull.Text = "退出全屏" Then
                Picbk.Size = Me.Size
                Picbk.Location = New Point(0, 0)
            Else
                Picbk.Size = New Point(ClientSize.Width - PanRightBox.Width, ClientSize.Height - PCtrlS.Height - Pwmp.Height)
                Picbk.Location = New Point(0, PCtrlS.Height)
            End If
            For ibvno = 0 To 1
                If BF(ibvno).Tag = "pic" Then  '照片窗口 
                    If My.Settings.cb照片样式 = "拉伸" Then
                        BF(ibvno).Size = Picbk.Size
                    ElseIf Picbk.Width / Picbk.Height > BF(ibvno).Width / BF(ibvno).Height Then
                        BF(ibvno).Size = New Point(BF(ibvno).Width * Picbk.Height / BF(ibvno).Height, Picbk.Height)
                    Else
                        BF(ibvno).Size = New Point(Picbk.Width, BF(ibvno).Height * Picbk.Width / BF(ibvno).Width)
                    End If
                    BF(ibvno).Location = New System.Drawing.Point(Me.PointToScreen(Picbk.Location).X + (Picbk.Width - BF(ibvno).Width) / 2, Me.PointToScreen(Picbk.Location).Y + (Picbk.Height - BF(ibvno).Height) / 2)
                    BF(ibvno).BackgroundImageLayout = ImageLayout.Stretch
                Else '视频窗口
                    BF(ibvno).Size = Picbk.Size
                    ' For the current slot while TAvi runs, a state of 3 or 4 makes the file
                    ' reopen at the saved time at the new ratio. State 4 is restored by pausing
                    ' again.
                    BVp(ibvno).SetRatio(Picbk.Width & ":" & Picbk.Height)
                    If ibvno = BCur And TAvi.Enabled Then
                        If BVp(BCur).GetState = 3 Or BVp(BCur).GetState = 4 Then
                            istate = BVp(BCur).GetState
                            itime = BVp(BCur).GetPlayTime
                            BVp(BCur).Stop()
                            BVp(BCur).PlayFile(Bavifile)
                            BVp(BCur).SetPlayTime(itime)
                            If istate = 4 Then BVp(BCur).Pause()
                            Tsound.Enabled = True
                        End If
                    End If
                End If
                ' Recentres every window, video or photo, over Picbk in screen coordinates.
                BF(ibvno).Location = New System.Drawing.Point(Me.PointToScreen(Picbk.Location).X + (Picbk.Width - BF(ibvno).Width) / 2, Me.PointToScreen(Picbk.Location).Y + (Picbk.Height - BF(ibvno).Height) / 2)
            Next
            ' The control bar sits directly under Picbk and matches its width.
            Pwmp.Top = Picbk.Height + Picbk.Top : Pwmp.Width = Picbk.Width
            ListSong_Resize(ListSong, Nothing)
        End If
        TReSize.Enabled = False
    End Sub
    Private Sub TpicRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TpicLeft.Click, TpicRight.Click
        ' Acts only when the current file's extension is in ExPicString and the current window
        ' holds a photo.
        If InStr(ExPicString, LCase(Mid(Bavifile, InStrRev(Bavifile, ".")))) > 0 And BF(BCur).Tag = "pic" Then
            ' The window stays hidden while it is rotated and resized, then shown again.
            BF(BCur).Visible = False
            If sender.name = TpicRight.Name Then
                BF(BCur).BackgroundImage.RotateFlip(RotateFlipType.Rotate90FlipNone)
            Else
                BF(BCur).BackgroundImage.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End If
            If My.Settings.cb照片样式 = "拉伸" Then
                BF(BCur).Size = Picbk.Size
            Else
                ' After a quarter turn, width and height swap, so the window's old height over
                ' width is used as the new ratio. For example, with 800x400 in an 800x600 Picbk,
                ' 1.33 > 0.5, so the size becomes 300x600.
                If Picbk.Width / Picbk.Height > BF(BCur).Height / BF(BCur).Width Then
                    BF(BCur).Size = New Point(BF(BCur).Height * Picbk.Height / BF(BCur).Width, Picbk.Height)
                Else
                    BF(BCur).Size = New Point(Picbk.Width, BF(BCur).Width * Picbk.Width / BF(BCur).Height)
                End If
                BF(BCur).Location = New System.Drawing.Point(Me.PointToScreen(Picbk.Location).X + (Picbk.Width - BF(BCur).Width) / 2, Me.PointToScreen(Picbk.Location).Y + (Picbk.Height - BF(BCur).Height) / 2)
            End If
            BF(BCur).Visible = True
            Try
                ' Overwrites the photo file with the rotated image; a failure only shows a
                ' message.
                BF(BCur).BackgroundImage.Save(Bavifile)
            Catch ex As Exception
                MsgBox("保存图片时出错！")
            End Try
        End If
    End Sub

    Private Sub TListOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TListOpen.Click
        Dim iStr As String
        Dim ipos As Integer
        If My.Computer.FileSystem.FileExists(BtSl.Tag) Then OpenPic.FileName = BtSl.Tag
        
        OpenPic.Filter = "播放列表文件|*.lst;"
        OpenPic.InitialDirectory = Dirstr & "List"
        OpenPic.FilterIndex = 1
 
        If OpenPic.ShowDialog() = Windows.Forms.DialogResult.OK Then
            iStr = ""
            ' Before switching lists, the current names are written to the path in BtSl.Tag as
            ' "#name^" entries, so "a" and "b" give "#a^#b^". This happens when the list has items
            ' or that file exists.
            If ListSong.Items.Count > 0 Or My.Computer.FileSystem.FileExists(BtSl.Tag) Then
                For ipos = 0 To BaviFileNameCount - 1
                    iStr = iStr & "#" & BaviFileNameShow(ipos) & "^"
                Next
                File.WriteAllText(BtSl.Tag, iStr)
            End If
            OpenList(OpenPic.FileName)
        End If
    End Sub
End Class
