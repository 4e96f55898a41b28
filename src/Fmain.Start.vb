Partial Public Class Fmain
    Inherits System.Windows.Forms.Form

    Private BDragX As Integer '拖动滑块时按下的位置

#Region "启动"
    ''' <summary>
    ''' Fills the settings controls with Loaded False, so their handlers do not write back, reopens
    ''' the last list, and starts TStart for the second step once the window is up.
    ''' </summary>
    Private Sub Fmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Loaded = False
        Cb切换效果.SelectedItem = My.Settings.cb切换效果
        Cb照片样式.SelectedItem = My.Settings.cb照片样式
        ' The settings hold Val of the items, such as 0.3 for "0.3秒".
        For Each s As String In Cb切换速度.Items
            If CSng(Val(s)) = My.Settings.cb切换速度 Then Cb切换速度.SelectedItem = s
        Next
        For Each s As String In Cb照片停留时间.Items
            If CSng(Val(s)) = My.Settings.cb照片停留 Then Cb照片停留时间.SelectedItem = s
        Next
        For Each c As Control In GroupBox1.Controls
            If TypeOf c Is RadioButton Then CType(c, RadioButton).Checked = (Val(c.Tag) = My.Settings.Cyc)
        Next
        For Each c As Control In GroupEnd.Controls
            If TypeOf c Is RadioButton Then CType(c, RadioButton).Checked = (Val(c.Tag) = My.Settings.PlayEnd)
        Next
        CkOp.Checked = My.Settings.CkOp
        TBex.Value = My.Settings.Tbex
        PVolumeProgress.Left = My.Settings.Volume / 2
        If My.Computer.FileSystem.FileExists(My.Settings.BkFileJpg) Then
            PicbkfileBox.BackgroundImage = Ximage(Image.FromFile(My.Settings.BkFileJpg))
            TBkFile.Image = Ximage(Image.FromFile(My.Settings.BkFileJpg))
        End If
        If Not My.Computer.FileSystem.DirectoryExists(Dirstr & "List") Then
            My.Computer.FileSystem.CreateDirectory(Dirstr & "List")
        End If
        If My.Computer.FileSystem.FileExists(My.Settings.MovieFiles) Then OpenList(My.Settings.MovieFiles) Else BtSl.Tag = Dirstr & "List\" & BtSl.Text & ".lst"
        Me.AddOwnedForm(BF(0))
        Me.AddOwnedForm(BF(1))
        Picbk.AllowDrop = True
        PicBkFile.AllowDrop = True
        PicbkfileBox.AllowDrop = True
        PanTime.Parent = PplayProgressBox
        PanpicDo.Parent = PplayProgressBox
        Pwmp.Visible = True
        Loaded = True
        TStart.Enabled = True
    End Sub

    ''' <summary>
    ''' The start's second step, once the window is up: the first layout, the update check and
    ''' the verse read off the UI thread (TUpdata shows them), and the registration reminder.
    ''' </summary>
    Private Sub TStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TStart.Tick
        TStart.Enabled = False
        TReSize_Tick(TReSize, Nothing)
        Dim tUp As New System.Threading.Thread(AddressOf ReadBibleAndUpdate)
        tUp.IsBackground = True
        tUp.Start()
        TUpdata.Enabled = True
        If My.Settings.Reg = 0 Then TimerReg.Enabled = True
    End Sub

    Private Sub Fmain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize, Me.LocationChanged
        TReSize.Enabled = True
    End Sub

    ''' <summary>
    ''' The seek track runs from 0 to Pwmp.Width - PplayProgress.Width along the top of the play
    ''' bar; the time and the picture buttons stand at its right.
    ''' </summary>
    Private Sub Pwmp_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pwmp.Resize
        PplayProgressColorBak.SetBounds(0, 4, Pwmp.Width, 3)
        PplayProgressColor.SetBounds(0, 4, PplayProgress.Left + 4, 3)
        PplayProgress.Top = 0
        PplayProgress.Left = Math.Min(PplayProgress.Left, Pwmp.Width - PplayProgress.Width)
        PplayProgressColor.BringToFront()
        PplayProgress.BringToFront()
        PanpicDo.Location = New Point(205, 12)
        PanTime.Location = New Point(Math.Max(300, Pwmp.Width - PanTime.Width), 6)
    End Sub
#End Region

#Region "拖动滑块"
    Private Sub PplayProgress_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PplayProgress.MouseDown, PVolumeProgress.MouseDown
        BDragX = e.X
    End Sub

    ''' <summary>
    ''' Dragging the seek thumb moves it within 0 to Pwmp.Width - PplayProgress.Width, and
    ''' TplayProgress seeks once.
    ''' </summary>
    Private Sub PplayProgress_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PplayProgress.MouseMove
        If e.Button = MouseButtons.Left Then
            PplayProgress.Left = Math.Max(0, Math.Min(PplayProgress.Left + e.X - BDragX, Pwmp.Width - PplayProgress.Width))
            TplayProgress.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Dragging the volume knob moves it within 0 to Pwmp.Width - PVolumeProgress.Width, and
    ''' TimerVolume sets the volume once.
    ''' </summary>
    Private Sub PVolumeProgress_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PVolumeProgress.MouseMove
        If e.Button = MouseButtons.Left Then
            PVolumeProgress.Left = Math.Max(0, Math.Min(PVolumeProgress.Left + e.X - BDragX, Pwmp.Width - PVolumeProgress.Width))
            TimerVolume.Enabled = True
        End If
    End Sub
#End Region

#Region "播放列表"
    ''' <summary>
    ''' 添加: the chosen files are appended to the list as a drop on it appends them.
    ''' </summary>
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        OpenPic.Filter = "视频·音乐·图片|" & ExMovieString & ExMusString & ExPicString
        OpenPic.FilterIndex = 1
        OpenPic.FileName = ""
        OpenPic.Multiselect = True
        If OpenPic.ShowDialog = Windows.Forms.DialogResult.OK Then
            Fmain_DragDrop(ListSong, New DragEventArgs(New DataObject(DataFormats.FileDrop, OpenPic.FileNames), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
        End If
        OpenPic.Multiselect = False
    End Sub

    ''' <summary>
    ''' 删除: the selected row leaves the list and both arrays; PlayI stays on the playing item.
    ''' </summary>
    Private Sub cmddel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddel.Click
        Dim i As Int32 = ListSong.SelectedIndex
        If i >= 0 Then
            ListSong.Items.RemoveAt(i)
            For d As Int32 = i To BaviFileNameCount - 2
                BaviFileName(d) = BaviFileName(d + 1)
                BaviFileNameShow(d) = BaviFileNameShow(d + 1)
            Next
            BaviFileNameCount -= 1
            If My.Settings.PlayI > i Then
                My.Settings.PlayI = My.Settings.PlayI - 1
                My.Settings.Save()
            End If
            ListSong.Height = Math.Max(ListSong.Items.Count * BSongHeight, PanList.Height - 1)
            Pplay.Location = New Point(2, My.Settings.PlayI * BSongHeight + ListSong.Top + 1)
            BsongChange = True
        End If
    End Sub
#End Region

#Region "按键处理"
    ''' <summary>
    ''' The keys the menus name: F1 help, F5 the show button, Esc back to the window.
    ''' </summary>
    Public Sub PKey(ByVal iModifiers As Keys, ByVal iKey As Keys)
        Select Case iKey
            Case Keys.F1
                THelp说明_Click(Nothing, Nothing)
            Case Keys.F5
                ToolSecondShowFull_ButtonClick(Nothing, Nothing)
            Case Keys.Escape
                If ExBk.Visible Or Me.FormBorderStyle = FormBorderStyle.None Then 窗口模式ToolStripMenuItem_Click(Nothing, Nothing)
        End Select
    End Sub
#End Region
End Class
