''' <summary>
''' Forwards input on the form and its PanCover panel to Fmain: the first playable dropped file goes
''' to PlayFile, right clicks open MainMenu, left clicks toggle TPause and may switch full screen,
''' and keys go to PKey. Resizing refits BexF(BCur) over ExBk while a picture is shown. Load turns
''' on AllowDrop for both, without which the drag events never fire.
''' </summary>
Public Class FA

    Private Sub FA_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanCover.DragDrop, MyBase.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim MyFiles() As String
            Dim i As Integer

            ' 把文件（包括路径）赋给数组

            MyFiles = e.Data.GetData(DataFormats.FileDrop)
            ' Only the first file whose last three characters, lowercased, occur in the joined
            ' extension strings is played, and Exit Sub skips the rest; e.g. "C:\a\song.MP3" gives
            ' "mp3".
            For i = 0 To MyFiles.Length - 1
                '能播放的才播放
                If InStr(ExMovieString & ExMusString & ExPicString, LCase(Microsoft.VisualBasic.Right(MyFiles(i), 3))) > 0 Then
                    Fmain.PlayFile(MyFiles(i), False)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub FA_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PanCover.DragEnter, MyBase.DragEnter
        ' 确定拖来的是文件列表
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' 允许拖放
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub FA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AllowDrop = True
        Me.PanCover.AllowDrop = True
    End Sub

    Private Sub FA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanCover.MouseDown, MyBase.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Fmain.Activate()
            Fmain.MainMenu.Show(MousePosition)
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left click toggles TPause. When it was running, it is stopped and the full screen
            ' button caption picks a switch: window mode if ExBk shows or Fmain is borderless, or
            ' full screen if Fmain has a border and ExBk is hidden.
            If Fmain.TPause.Enabled Then
                Fmain.TPause.Enabled = False
                If Fmain.ToolSecondShowFull.Text = "退出全屏" Then
                    If ExBk.Visible Or Fmain.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then Fmain.窗口模式ToolStripMenuItem_Click(Nothing, Nothing)
                ElseIf Fmain.ToolSecondShowFull.Text = "全屏显示" Then
                    If Fmain.FormBorderStyle <> Windows.Forms.FormBorderStyle.None And ExBk.Visible = False Then Fmain.全屏显示ToolStripMenuItem_Click(Nothing, Nothing)
                End If
            Else
                Fmain.TPause.Enabled = True
            End If
        End If
    End Sub

    Private Sub FA_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Loaded Then
            If ExBk.Visible And BF(BCur).Tag = "pic" Then
                If My.Settings.cb照片样式 = "拉伸" Then
                    BexF(BCur).Size = ExBk.Size
                Else
                    ' Fit inside ExBk by comparing aspect ratios. E.g. ExBk 800x600 (1.33) and BF
                    ' 400x200 (2.0) take the Else branch and give 800x400, and the Location line
                    ' then offsets Top by (600-400)/2 = 100.
                    If ExBk.Width / ExBk.Height > BF(BCur).Width / BF(BCur).Height Then
                        BexF(BCur).Size = New Point(BF(BCur).Width * ExBk.Height / BF(BCur).Height, ExBk.Height)
                    Else
                        BexF(BCur).Size = New Point(ExBk.Width, BF(BCur).Height * ExBk.Width / BF(BCur).Width)
                    End If
                End If
                BexF(BCur).Location = New Point(ExBk.Left + (ExBk.Width - BexF(BCur).Width) / 2, ExBk.Top + (ExBk.Height - BexF(BCur).Height) / 2)
            End If
        End If
    End Sub

    Private Sub FA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Fmain.PKey(e.Modifiers, e.KeyCode)
    End Sub
End Class
