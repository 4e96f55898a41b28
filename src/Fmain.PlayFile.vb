' Plays media files and runs the scrolling playlist on the main form. PlayFile matches the file
' extension against ExMovieString, ExMusString and ExPicString, flips BCur between 0 and 1, loads
' the file into slot BCur of the BF/BVp and BexF/BexVp arrays, and starts TAvi for timed media or
' TPic for pictures. When either timer finds the item finished, My.Settings.Cyc,
' My.Settings.PlayEnd and IsBkFile decide whether to repeat, stop, play the background file, or
' advance My.Settings.PlayI and call PlayFile again. Drag-and-drop either appends files to
' ListSong and its two parallel path arrays or plays a dropped file directly, while VSListSong and
' TSongListMove scroll ListSong inside PanList.
Partial Public Class Fmain
  Inherits System.Windows.Forms.Form

#Region "操作"
  ''' <summary>
  ''' Kinetic scroll: SongMove acts as a velocity that is subtracted from the scrollbar value on
  ''' each tick and then decays. A negative SongMove scrolls toward Maximum and a positive one
  ''' toward 0. Landing within 3 of either end snaps to that end and stops the timer.
  ''' </summary>
  Private Sub TSongListMove_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If SongMove < 0 Then
      If VSListSong.Value - SongMove >= VSListSong.Maximum - 3 Then
        VSListSong.Value = VSListSong.Maximum
        TSongListMove.Enabled = False
      Else
        VSListSong.Value = Math.Min(VSListSong.Value - SongMove, VSListSong.Maximum)
      End If
    Else
      If VSListSong.Value - SongMove <= 3 Then
        VSListSong.Value = 0
        TSongListMove.Enabled = False
      Else
        VSListSong.Value = Math.Max(VSListSong.Value - SongMove, 0)
      End If
    End If
    ' Each tick divides the velocity by 1.3, and the timer stops once it falls below 3. Starting
    ' from -20, the scroll moves 20, 15, 12, 9, 7, 5, 4 and 3, which is 75 in all. SongMove then
    ' becomes -2 and the timer is disabled.
    SongMove = CInt(SongMove / 1.3)
    If Math.Abs(SongMove) < 3 Then TSongListMove.Enabled = False
  End Sub

  Private Sub ListSong_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListSong.Resize, PanList.Resize
    If PanList.Height < ListSong.Height Then
      VSListSong.Visible = True
      VSListSong.Size = New Point(20, PanList.Height)
      VSListSong.Minimum = 0
      ' The overflow is rounded up to a whole number of rows, and the -0.1 keeps an exact multiple
      ' from gaining an extra row. With ListSong at 500, PanList at 300 and BSongHeight at 30,
      ' Int(199.9/30+1)*30 gives 210. An overflow of exactly 210 also gives 210.
      VSListSong.Maximum = Int((ListSong.Height - PanList.Height - 0.1) / BSongHeight + 1) * BSongHeight
    Else
      VSListSong.Visible = False
    End If
    VSListSong.Location = New Point(PanList.Width - VSListSong.Width, 0)
  End Sub

  Private Sub VSListSong_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles VSListSong.MouseLeave
  End Sub

  Private Sub VSListSong_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VSListSong.ValueChanged
    ' The list is shifted up by the scroll value. Pplay follows the playing row PlayI, so it stays
    ' aligned with that row after scrolling.
    ListSong.Top = 0 - Math.Max(VSListSong.Value, 0)
    Pplay.Location = New Point(2, My.Settings.PlayI * BSongHeight + ListSong.Top + 1)
  End Sub

#End Region
#Region "播放文件"
  Public Sub PlayFile(ByVal bfile As String, ByVal IsBk As Boolean)
    Dim IsImage As Boolean = False
    If My.Computer.FileSystem.FileExists(bfile) Then
      PFirstShow.Visible = False
      Bavifile = bfile
      ' The new file goes into the other of the two slots, so the previous slot stays on screen
      ' while the transition runs.
      BCur = (BCur + 1) Mod 2
      ' This is the opacity fraction per step. With TMoveAdd's 20 ms, a cb切换速度 of 0.5 gives
      ' 20 / 500 = 0.04, which is 25 steps from 0 to 1. ChangeN restarts the step count.
      ChangePoint = TMoveAdd.Interval / (My.Settings.cb切换速度 * 1000)
      ChangeN = 0
      TMoveAdd.Enabled = True
      Dim bsongname As String = ""
      ' Takes the text after the last backslash and drops the last extension to get the display
      ' name. For example, "C:\a\b.song.mp3" becomes "b.song".
      bsongname = Mid(bfile, InStrRev(bfile, "\") + 1)
      If InStrRev(bsongname, ".") > 0 Then bsongname = Strings.Left(bsongname, InStrRev(bsongname, ".") - 1)
      Lbsongname.Text = bsongname
      ' The extension is taken with its dot, for example ".mp4", and looked up as a substring of
      ' the concatenated extension lists. For a path with no dot, Math.Max makes Mid start at 1,
      ' so the whole lowercased path is searched.
      If InStr(ExMovieString & ExMusString, LCase(Mid(bfile, Math.Max(InStrRev(bfile, "."), 1)))) > 0 Then
        Try
          TAvi.Enabled = False
          BF(BCur).Tag = "mov"
          ' In the "透明过渡" case the new slot starts fully transparent and the old slot is left
          ' visible. Any other setting shows the new slot at full opacity at once, stops TMoveAdd,
          ' hides the other slot and sets the volume here. The "透明过渡" branch does not set the
          ' volume in this method.
          Select Case My.Settings.cb切换效果
            Case "透明过渡"
              BF(BCur).Opacity = 0
              BF(BCur).Location = PointToScreen(Picbk.Location)
              BF(BCur).Size = Picbk.Size
            Case Else
              BF(BCur).Location = PointToScreen(Picbk.Location)
              BF(BCur).Size = Picbk.Size
              BF(BCur).Opacity = 1
              TMoveAdd.Enabled = False
              BF(((BCur + 1)) Mod 2).Visible = False
              BVp(BCur).SetVolume(IIf(My.Settings.Mute, 0, My.Settings.Volume))
          End Select
          BF(BCur).BringToFront()
          BVp(BCur).SetRenderWindow(BF(BCur).Handle)
          BVp(BCur).SetRatio(Picbk.Width & ":" & Picbk.Height)
          BF(BCur).BackgroundImage = Nothing
          BVp(BCur).PlayFile(bfile)
          BF(BCur).Visible = True

          ' When ExBk is shown, the same file is mirrored into the BexF slot at ExBk's position
          ' and muted. Its opacity is Biex rather than 1 when no fade is used.
          If ExBk.Visible Then
            Select Case My.Settings.cb切换效果
              Case "透明过渡"
                BexF(BCur).Opacity = 0
              Case Else
                BexF(BCur).Opacity = Biex
            End Select
            BexF(BCur).Location = ExBk.Location
            BexF(BCur).Size = ExBk.Size
            BexF(BCur).BringToFront()
            BexVp(BCur).SetRenderWindow(BexF(BCur).Handle)
            BexVp(BCur).SetRatio(ExBk.Width & ":" & ExBk.Height)
            BexF(BCur).BackgroundImage = Nothing
            BexVp(BCur).PlayFile(bfile)
            BexVp(BCur).SetVolume(0)
            BexF(BCur).Visible = True
          End If
          Dim ts As Integer = BVp(BCur).Duration / 100
          TAvi.Enabled = True
          ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/pause.png")
          ' ts is Duration/100, shown as ts\600 ":" (ts Mod 600)\10 "." ts Mod 10. For example, ts
          ' = 1234 displays "2:3.4".
          LbAlltime.Text = ts \ 600 & ":" & (ts Mod 600) \ 10 & "." & Int(ts Mod 10)
        Catch
          MsgBox("可能是不支持的视频格式文件：" & bfile & "!")
          Exit Sub
        End Try

        TPic.Enabled = False
        IsBkFile = IsBk
        ' While a background file is playing, TBkFile has no image. TBkFile_Click relies on that
        ' to decide between stopping and starting the background file.
        If IsBk Then
          TBkFile.Image = Nothing
        Else
          If My.Computer.FileSystem.FileExists(My.Settings.BkFileJpg) Then TBkFile.Image = Ximage(Image.FromFile(My.Settings.BkFileJpg))
        End If
      ElseIf InStr(ExPicString, LCase(Mid(bfile, Math.Max(InStrRev(bfile, "."), 1)))) > 0 Then
        Dim PicFF As Image
        Dim bfg As Single
        Try
          PicFF = Image.FromFile(bfile)
          BF(BCur).Tag = "pic"
          BVp(BCur).Stop()
          If My.Settings.cb切换效果 = "透明过渡" Then BF(BCur).Opacity = 0 Else BF(BCur).Opacity = 1
          If My.Settings.cb照片样式 = "拉伸" Then
            BF(BCur).Size = Picbk.Size
            BF(BCur).BackgroundImageLayout = ImageLayout.Stretch
          Else
            ' Fits the picture inside Picbk while keeping its aspect ratio, then centres it in
            ' screen coordinates. With Picbk at 800x600 and a 1000x500 image, 1.33 is not greater
            ' than 2.0, so the size becomes 800x400 at a vertical offset of 100.
            If Picbk.Width / Picbk.Height > PicFF.Width / PicFF.Height Then
              BF(BCur).Size = New Point(PicFF.Width * Picbk.Height / PicFF.Height, Picbk.Height)
            Else
              BF(BCur).Size = New Point(Picbk.Width, PicFF.Height * Picbk.Width / PicFF.Width)
            End If
          End If
          BF(BCur).Location = New Point(PointToScreen(Picbk.Location).X + (Picbk.Width - BF(BCur).Width) / 2, PointToScreen(Picbk.Location).Y + (Picbk.Height - BF(BCur).Height) / 2)
          BF(BCur).BackgroundImageLayout = ImageLayout.Stretch
          BF(BCur).BackgroundImage = Ximage(PicFF)
          BF(BCur).Visible = True
          BF(BCur).BringToFront()
          If ExBk.Visible Then
            If My.Settings.cb切换效果 = "透明过渡" Then BexF(BCur).Opacity = 0 Else BexF(BCur).Opacity = Biex
            BexVp(BCur).Stop()
            If My.Settings.cb照片样式 = "拉伸" Then
              BexF(BCur).Size = ExBk.Size
            Else
              ' The mirror copies BF's already-fitted aspect ratio into ExBk and reuses the same
              ' Image object as its background.
              If ExBk.Width / ExBk.Height > BF(BCur).Width / BF(BCur).Height Then
                BexF(BCur).Size = New Point(BF(BCur).Width * ExBk.Height / BF(BCur).Height, ExBk.Height)
              Else
                BexF(BCur).Size = New Point(ExBk.Width, BF(BCur).Height * ExBk.Width / BF(BCur).Width)
              End If
            End If
            BexF(BCur).Location = New Point(ExBk.Left + (ExBk.Width - BexF(BCur).Width) / 2, ExBk.Top + (ExBk.Height - BexF(BCur).Height) / 2)
            BexF(BCur).BackgroundImageLayout = ImageLayout.Stretch
            BexF(BCur).BackgroundImage = BF(BCur).BackgroundImage
            BexF(BCur).Visible = True
            BexF(BCur).BringToFront()
          End If
          BpicTimeN = 0
          ' Multiplying by 10 gives the same tenth-based format as the video time. A stay of 5
          ' therefore displays "0:5.0".
          bfg = My.Settings.cb照片停留 * 10
          TPic.Enabled = True
          ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/pause.png")
          LbAlltime.Text = bfg \ 600 & ":" & (bfg Mod 600) \ 10 & "." & Int(bfg Mod 10)
          IsImage = True
        Catch
          MsgBox("可能是不支持的图片格式文件：" & bfile & "!")
          Exit Sub
        End Try

        TAvi.Enabled = False

        IsBkFile = IsBk
        If IsBk Then
          TBkFile.Image = Nothing
        Else
          If My.Computer.FileSystem.FileExists(My.Settings.BkFileJpg) Then TBkFile.Image = Ximage(Image.FromFile(My.Settings.BkFileJpg))
        End If
      End If
    Else
      MsgBox("目标文件：" & bfile & "。 已经不存在！")
    End If
    ' The left and right picture buttons are enabled only after a picture loads successfully. A
    ' missing file or an unsupported extension disables them.
    TpicLeft.Enabled = IsImage
    TpicRight.Enabled = IsImage
  End Sub

#End Region
#Region "计时器"
  ''' <summary>
  ''' BpicTimeN counts up in steps of 0.1 toward cb照片停留. Adding 0.01 to the divisor keeps a stay of
  ''' 0 from dividing by zero. With a stay of 5 and BpicTimeN at 2.5, the handle sits at 2.5/5.01 of
  ''' the track.
  ''' </summary>
  Private Sub TPic_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPic.Tick
    If BpicTimeN < My.Settings.cb照片停留 Then
      ' Rounding to one decimal hides the drift that builds up from repeatedly adding 0.1.
      Lbmovetime.Text = Math.Round(BpicTimeN * 10) / 10
      PplayProgress.Left = (Pwmp.Width - PplayProgress.Width) * (BpicTimeN / (My.Settings.cb照片停留 + 0.01))
      BpicTimeN += 0.1
    ElseIf My.Settings.Cyc = 1 Or IsBkFile Then
      BpicTimeN = 0
    ElseIf My.Settings.Cyc = 0 Or (My.Settings.PlayI >= ListSong.Items.Count - 1 And My.Settings.Cyc = 2) Or ListSong.SelectedIndex < 0 Or ListSong.Items.Count < 1 Then
      TPic.Enabled = False
      ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/play.png")
      If My.Settings.PlayEnd = 1 Then BF(BCur).BackgroundImage = Nothing
      If My.Settings.PlayEnd = 2 Then PlayFile(My.Settings.BkFile, True)
    Else
      ' The index is saved immediately so that PlayI, the selection and the Pplay marker all refer
      ' to the same row before PlayFile runs.
      My.Settings.PlayI = IIf(My.Settings.PlayI + 1 > ListSong.Items.Count - 1, 0, My.Settings.PlayI + 1)
      My.Settings.Save()
      ListSong.SelectedIndex = My.Settings.PlayI
      Bavifile = BaviFileNameShow(ListSong.SelectedIndex)
      PlayFile(Bavifile, False)
      Pplay.Location = New Point(2, ListSong.SelectedIndex * BSongHeight + ListSong.Top + 1)
    End If
  End Sub

  Private Sub TAvi_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAvi.Tick
    ' Only GetState 3 updates progress. States 1 and 4 are left alone, and any other state counts
    ' as the end of the file.
    If BVp(BCur).GetState = 3 Then
      ' The mirror is re-muted on every tick.
      If ExBk.Visible Then BexVp(BCur).SetVolume(0)
      ' Progress is not moved while TplayProgress is enabled. The +10 avoids dividing by zero when
      ' Duration is 0, and Math.Min clamps the handle to the track.
      If Not TplayProgress.Enabled Then PplayProgress.Left = Math.Min((Pwmp.Width - PplayProgress.Width) * (BVp(BCur).GetPlayTime / (BVp(BCur).Duration + 10)), Pwmp.Width - PplayProgress.Width)
      Dim ts As Integer = BVp(BCur).GetPlayTime / 100
      If Not BtbmovieTrue Then Lbmovetime.Text = ts \ 600 & ":" & (ts Mod 600) \ 10 & "." & Int(ts Mod 10)
      ' Playback is treated as finished within 100 of Duration, but only when Duration is
      ' positive.
      If BVp(BCur).GetPlayTime > BVp(BCur).Duration - 100 And BVp(BCur).Duration > 0 Then
        AviEnded()

      End If
    ElseIf Not BVp(BCur).GetState = 1 And Not BVp(BCur).GetState = 4 Then
      AviEnded()
    End If
  End Sub

  ''' <summary>
  ''' Uses the same Cyc, IsBkFile and PlayI rules as TPic_Tick. A repeat either rewinds to 0 when
  ''' BVp is still in state 3, or reloads Bavifile.
  ''' </summary>
  Private Sub AviEnded()
    If My.Settings.Cyc = 1 Or IsBkFile Then
      If BVp(BCur).GetState = 3 Then BVp(BCur).SetPlayTime(0) Else BVp(BCur).PlayFile(Bavifile)
      If ExBk.Visible Then
        ' The mirror's rewind or reload choice follows BVp's state.
        If BVp(BCur).GetState = 3 Then BexVp(BCur).SetPlayTime(0) Else BexVp(BCur).PlayFile(Bavifile)
      End If
    ElseIf My.Settings.Cyc = 0 Or (My.Settings.PlayI >= ListSong.Items.Count - 1 And My.Settings.Cyc = 2) Or ListSong.SelectedIndex < 0 Or ListSong.Items.Count < 1 Then
      TAvi.Enabled = False
      ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/play.png")
      ' PlayEnd 0 leaves the last frame and shows the full duration. PlayEnd 1 stops both players.
      ' PlayEnd 2 switches to the background file.
      If My.Settings.PlayEnd = 0 Then
        Dim ts As Integer = BVp(BCur).Duration / 100
        Lbmovetime.Text = ts \ 600 & ":" & (ts Mod 600) \ 10 & "." & Int(ts Mod 10)
      End If
      If My.Settings.PlayEnd = 1 Then
        BVp(BCur).Stop()
        If ExBk.Visible Then BexVp(BCur).Stop()
      End If
      If My.Settings.PlayEnd = 2 Then PlayFile(My.Settings.BkFile, True)
    Else
      My.Settings.PlayI = IIf(My.Settings.PlayI + 1 > ListSong.Items.Count - 1, 0, My.Settings.PlayI + 1)
      My.Settings.Save()
      ListSong.SelectedIndex = My.Settings.PlayI
      Bavifile = BaviFileNameShow(ListSong.SelectedIndex)
      PlayFile(Bavifile, False)
      Pplay.Location = New Point(2, ListSong.SelectedIndex * BSongHeight + ListSong.Top + 1)
    End If

  End Sub
#End Region
#Region "背景图片"
  Private Sub TBkFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBkFile.Click
    ' The button toggles. With no image, a background file is playing, so everything is stopped
    ' and the thumbnail is restored. With an image, BkFile is started as the background.
    If TBkFile.Image Is Nothing Then
      TPic.Enabled = False
      TAvi.Enabled = False
      ImagePlay.BackgroundImage = Image.FromFile(Dirstr & "ico/wmp/play.png")
      BF(BCur).BackgroundImage = Nothing
      BVp(BCur).Stop()
      If ExBk.Visible Then BexVp(BCur).Stop()
      If My.Computer.FileSystem.FileExists(My.Settings.BkFileJpg) Then TBkFile.Image = Ximage(Image.FromFile(My.Settings.BkFileJpg))
    Else
      If My.Computer.FileSystem.FileExists(My.Settings.BkFile) Then
        PlayFile(My.Settings.BkFile, True)
      Else
        MsgBox("找不到背景文件" & My.Settings.BkFile)
      End If
    End If
  End Sub

#End Region
#Region "文件拖放处理"
  Private Sub Fmain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListSong.DragDrop, Picbk.DragDrop
    If e.Data.GetDataPresent(DataFormats.FileDrop) Then
      Dim sInvalidFiles As String = ""
      Dim bPlayed As Boolean = False
      Dim sFiles() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
      For i As Integer = 0 To sFiles.Length - 1
        Dim bName As String = Mid(sFiles(i), (InStrRev(sFiles(i), "\") + 1))
        ' Only the last three characters are matched, with no dot, as a substring of all the
        ' extension lists. Rejected names are collected and reported in a single message.
        If InStr(ExMovieString & ExPicString & ExMusString, LCase(Microsoft.VisualBasic.Right(sFiles(i), 3))) > 0 Then
          ' Drops on ListSong append to ListSong.Items, BaviFileName and BaviFileNameShow at the
          ' same index, so the three stay aligned. BaviFileNameCount is the next free slot.
          If sender.name = ListSong.Name Then
            ListSong.Items.Add(bName)
            BaviFileName(BaviFileNameCount) = bName
            BaviFileNameShow(BaviFileNameCount) = sFiles(i)
            BaviFileNameCount += 1
            ListSong.SelectedIndex = ListSong.Items.Count - 1
            BsongChange = True
          Else
            ' A drop on Picbk plays the first supported file and stops the loop. Later files are
            ' neither played nor reported.
            If Not bPlayed Then
              Bavifile = sFiles(i)
              PlayFile(sFiles(i), False)
              bPlayed = True
              Exit For
            End If
          End If
        Else
          sInvalidFiles &= "，" & bName
        End If
      Next
      ' Row count times BSongHeight, never less than PanList.Height - 1. Changing the height
      ' raises ListSong.Resize, which recomputes the scrollbar.
      ListSong.Height = Math.Max(ListSong.Items.Count * BSongHeight, PanList.Height - 1)
      If Not sInvalidFiles = "" Then MsgBox("不支持的文件：" & sInvalidFiles & "。")
    End If
  End Sub

  Private Sub Fmain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListSong.DragEnter, Picbk.DragEnter, PicBkFile.DragEnter, PicbkfileBox.DragEnter
    ' Only file drops get an effect. Other data keeps the default, so the drop is refused.
    If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.All
  End Sub
#End Region
#Region "按键处理"
  Private Sub Fmain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    PKey(e.Modifiers, e.KeyCode)
  End Sub
#End Region
End Class
