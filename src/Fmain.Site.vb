Imports System.Text
Imports System.Net
Imports System.IO

Partial Public Class Fmain
    Inherits System.Windows.Forms.Form

    ' 升级信息


    ' 圣经

    Private Sub OpenList(ByVal iList As String)
        Dim s1 As String
        Dim s2 As String

        ' OpenList reads a list file whose entries are each wrapped as "#path^", the same form
        ' TListNew_Click writes. A path with no ":" that is not rooted is taken as relative to
        ' Application.StartupPath, and entries whose file no longer exists are dropped without
        ' notice.
        If My.Computer.FileSystem.FileExists(iList) Then
            ' The name shown on BtSl is the file name without its folder and last extension, e.g.
            ' "D:\x\List\My.Songs.lst" gives "My.Songs". Tag keeps the full path for saving,
            ' renaming and deleting.
            s1 = Mid(iList, InStrRev(iList, "\") + 1)
            s1 = Mid(s1, 1, InStrRev(s1, ".") - 1)
            BtSl.Text = s1
            BtSl.Tag = iList
            s1 = System.IO.File.ReadAllText(iList)
            BaviFileNameCount = 0
            ListSong.Items.Clear()
            ' The loop goes on while the first "^" stands more than two characters after the first
            ' "#". A missing "^" gives InStr 0, so the difference is negative and parsing ends;
            ' e.g. "#a.mp3^#b.mp3^" gives 7 - 1 = 6, so s2 = "a.mp3".
            Do While InStr(s1, "^") - InStr(s1, "#") > 2
                s2 = Mid(s1, InStr(s1, "#") + 1, InStr(s1, "^") - InStr(s1, "#") - 1)
                ' This drops everything up to and including the "^" after the entry just taken, so
                ' the next pass starts at "#b.mp3^".
                s1 = Mid(s1, InStr(s1, s2) + Len(s2) + 1)
                If InStr(s2, ":") < 1 And Not System.IO.Path.IsPathRooted(s2) Then
                    s2 = Application.StartupPath + "\" + s2
                End If
                If My.Computer.FileSystem.FileExists(s2) = True Then
                    ListSong.Items.Add(Mid(s2, InStrRev(s2, "\") + 1))
                    ' BaviFileName keeps the bare name and BaviFileNameShow the full path, both
                    ' indexed in step with the ListSong rows. BaviFileNameCount is the number of
                    ' used slots.
                    BaviFileName(BaviFileNameCount) = Mid(s2, InStrRev(s2, "\") + 1)
                    BaviFileNameShow(BaviFileNameCount) = s2
                    BaviFileNameCount += 1
                End If
            Loop
            ' Each item takes BSongHeight pixels of height, but the list is never shorter than the
            ' panel minus one pixel.
            ListSong.Height = Math.Max(ListSong.Items.Count * BSongHeight, PanList.Height - 1)
            ListSong.Location = New Point(18, 0)
            ' Pplay, the marker that cmddel_Click places at row PlayI, is hidden because nothing
            ' in the newly opened list is marked yet.
            Pplay.Visible = False
            ListSong.Enabled = True
            ListSong.Visible = True
            ' False means the list matches its file. TListClean_Click and cmddel_Click set it to
            ' True, so that an emptied list still gets written back.
            BsongChange = False
        Else
            MsgBox("找不到播放列表的记录!")
        End If
    End Sub


    Private Sub TListClean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TListClean.Click
        ' Playback is stopped through ImageStop_Click, unless IsBkFile is set, before the items
        ' disappear.
        If Not IsBkFile Then
            ImageStop_Click(ImageStop, Nothing)
        End If
        ListSong.Items.Clear()
        VSListSong.Value = 0
        BaviFileNameCount = 0
        Pplay.Visible = False
        BsongChange = True
    End Sub

    Private Sub TListNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TListNew.Click
        Dim s1 As String
        Dim s2 As String

        Dim v1 As Integer
        Dim v2 As String
        s1 = ""
        ' The current list is saved before switching. It is written when it has items, or when it
        ' is empty but changed and its file exists, so a cleared list overwrites its file with
        ' empty text. The text is rebuilt as "#fullpath^" entries from BaviFileNameShow.
        If ListSong.Items.Count > 0 Or (My.Computer.FileSystem.FileExists(BtSl.Tag) And BsongChange) Then
            For v1 = 0 To BaviFileNameCount - 1
                s1 = s1 & "#" & BaviFileNameShow(v1) & "^"
            Next v1
            System.IO.File.WriteAllText(BtSl.Tag, s1)
        End If
        s2 = ""
        ' The suggested name is the first "播放列表N", for N from 1 to 9999, that has no file in
        ' Dirstr\List and differs from the current name. If none qualifies, s2 stays "" and the
        ' box opens empty.
        For v1 = 1 To 9999
            If My.Computer.FileSystem.FileExists(Dirstr + "List\播放列表" & v1 & ".lst") = False Then
                If BtSl.Text <> "播放列表" & v1 Then
                    s2 = "播放列表" & v1
                    Exit For
                End If
            End If
        Next v1
        s1 = InputBox("请输入列表名：", "新建列表", s2)
        ' Cancel returns "", so the old list stays shown even though it was already saved above.
        If s1 <> "" Then
            ' Every character found in v2 is stripped, which keeps the "#" and "^" entry marks and
            ' any "." out of the name; e.g. "a.b#c" becomes "abc".
            v2 = "/.*?\|][#^?"
            s2 = ""
            For v1 = 1 To Len(s1)
                If InStr(v2, Mid(s1, v1, 1)) <= 0 Then
                    s2 = s2 & Mid(s1, v1, 1)
                End If
            Next v1
            BtSl.Text = s2
            BtSl.Tag = Dirstr + "List\" + s2 + ".lst"
            ListSong.Items.Clear()
            VSListSong.Value = 0
            BaviFileNameCount = 0
            Pplay.Visible = False
        End If
        ' This runs on cancel as well, so the list is enabled and marked unchanged either way.
        ListSong.Enabled = True
        ListSong.Visible = True
        BsongChange = False
    End Sub

    Private Sub BtSl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSl.Click
        MenuSL.Show(MousePosition)
    End Sub

    Private Sub TListDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TListDel.Click
        ' An empty Tag means no list is open. After a delete, Tag is "", so a second delete does
        ' nothing until a list is opened or created.
        If BtSl.Tag <> "" Then
            If MsgBox("确定删除:" + BtSl.Text, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ListSong.Items.Clear()
                If My.Computer.FileSystem.FileExists(BtSl.Tag) Then
                    My.Computer.FileSystem.DeleteFile(BtSl.Tag)
                End If
                BtSl.Text = "打开或新建列表"
                BtSl.Tag = ""
                ListSong.Visible = False
            End If
        End If
    End Sub

    Private Sub TListRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TListRename.Click
        Dim s1 As String
        Dim s2 As String

        Dim v1 As Integer
        Dim v2 As String

        ' Renaming works only while ListSong is enabled, which OpenList and TListNew_Click set.
        If ListSong.Enabled Then
            s1 = InputBox("请输入新的列表名：", "新建列表:", BtSl.Text)

            v2 = "/.*?\|][#^?"
            s2 = ""
            For v1 = 1 To Len(s1)
                If InStr(v2, Mid(s1, v1, 1)) <= 0 Then
                    s2 = s2 & Mid(s1, v1, 1)
                End If
            Next v1
            ' The same stripping as in TListNew_Click is applied. An empty result, a cancel, or an
            ' unchanged name leaves both the file and the label as they were.
            If s2 <> "" And s2 <> BtSl.Text Then
                BtSl.Text = s2
                ' If the list was never saved, an empty file is created under the new name;
                ' otherwise the file is moved. File.Move raises an exception if the target name
                ' already exists.
                If My.Computer.FileSystem.FileExists(BtSl.Tag) = False Then
                    File.CreateText(Dirstr + "List\" + s2 + ".lst").Close()
                Else
                    File.Move(BtSl.Tag, Dirstr + "List\" + s2 + ".lst")
                End If
                BtSl.Tag = Dirstr + "List\" + s2 + ".lst"
            End If
        End If
    End Sub

    Private Sub PVolumeProgress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PVolumeProgress.Click

    End Sub

    Private Sub BtShow_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtShow.GotFocus

        ' Focus passes straight to PanList, so the button never keeps keyboard focus.
        PanList.Focus()
    End Sub

    Private Sub BtSl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtSl.GotFocus

        PanList.Focus()
    End Sub

    Private Sub TUpdata_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TUpdata.Tick
        Dim Pj As Integer
        Dim k1() As String
        Dim v1 As Integer
        ' TUpdata is one-shot; TStart_Tick enables it after starting ReadBibleAndUpdate on a
        ' background thread. It reads BupdataYes, BupdataMsg and Bbible as they stand at this
        ' tick.
        TUpdata.Enabled = False
        If BupdataYes Then
            TUpdata.Enabled = False
            If MsgBox(BupdataMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then

                ' The word after "Web:" in the stored version text becomes the download address
                ' for DDownSetup.
                DDownSetup.UrlFile = Readmsg(BupdataVer, BupdataWww)
                DDownSetup.Show(Me)
            End If
        End If
        ' Fetched verse text is cached only when it is longer than 50 characters. A failed write
        ' is ignored, and the copy already on disk is used.
        If Len(Bbible) > 50 Then
            Try
                File.WriteAllText(Dirstr + "Bbible.txt", Bbible)
            Catch ex As Exception
            End Try
        End If
        If My.Computer.FileSystem.FileExists(Dirstr + "Bbible.txt") Then
            ' Lines longer than 4 characters are packed to the front of k1, and Pj counts them.
            Pj = 0
            k1 = File.ReadAllLines(Dirstr + "Bbible.txt")
            For v1 = 0 To k1.Length - 1
                If Len(k1(v1)) > 4 Then
                    k1(Pj) = k1(v1)
                    Pj += 1
                End If
            Next v1
            If Pj > 0 Then
                ' One verse is shown per day; e.g. with Pj = 100, both day 45 and day 145 show
                ' k1(45).
                LbBible.Text = k1(Today.DayOfYear Mod Pj)
                ' TBible_Tick is called directly, to lay out the label and start its slide.
                TBible_Tick(TBible, Nothing)
            End If
        End If
    End Sub


    Public Sub ReadBibleAndUpdate()
        ' Any network or parsing error is skipped, so this thread never raises an error. Strings
        ' that were not fetched stay as they were.
        On Error Resume Next
        Dim s1 As String

        Bbible = ReadNet("http://www.player-site.example/player/bible.txt")

        If My.Settings.SetShowUpdata Then
            Dim ifile As String
            BupdataYes = False
            ifile = "PlayerVer.txt"
            On Error Resume Next
            s1 = ReadNet("http://www.player-site.example/" & ifile)
            ' The reply must begin with "#VER#". The padding gives Left five characters even for
            ' an empty reply, and each mirror is tried in turn.
            If Microsoft.VisualBasic.Left(s1 & "12345678", 5) <> "#VER#" Then
                s1 = ReadNet("http://www.mirror-one.example/" & ifile)
            End If
            If Microsoft.VisualBasic.Left(s1 & "12345678", 5) <> "#VER#" Then
                s1 = ReadNet("http://www.mirror-two.example/" & ifile)
            End If

            ' The word after "#VER#" must exceed Tver by more than a tiny margin, so rounding on
            ' an equal version does not count; e.g. "#VER#2.31 Msg:..." against a Tver of 2.3
            ' gives an update.
            If Microsoft.VisualBasic.Val(Readmsg(s1, "#VER#")) > Tver + 0.000001 Then
                BupdataMsg = Readmsg(s1, "Msg:")
                BupdataYes = True
                ' The whole text and the key "Web:" are kept, so TUpdata_Tick can take out the
                ' address later.
                BupdataVer = s1
                BupdataWww = "Web:"
            End If
        End If
    End Sub

    ''' <summary>
    ''' ReadNet sends a GET and decodes the body with Encoding.Default, the system ANSI code page.
    ''' It has no handler, so failures reach the caller.
    ''' </summary>
    Private Function ReadNet(ByVal iwww As String) As String
        Dim myRequest As Net.HttpWebRequest
        Dim myResponse As Net.HttpWebResponse
        Dim uri As Uri
        uri = New Uri(iwww)
        myRequest = Net.WebRequest.Create(uri)
        myRequest.Method = "GET"
        myResponse = myRequest.GetResponse()
        myRequest.KeepAlive = False
        Dim sr As New System.IO.StreamReader(myResponse.GetResponseStream, _
System.Text.Encoding.Default)
        ReadNet = sr.ReadToEnd()
        myResponse.Close()
    End Function

    ''' <summary>
    ''' Readmsg returns the text after the first imsg, up to the next space. It returns "" when imsg
    ''' is absent, and the whole rest when there is no space; e.g. "#VER#2.5 Msg:New" with "Msg:"
    ''' gives "New".
    ''' </summary>
    Private Function Readmsg(ByVal iverstr As String, ByVal imsg As String) As String
        Dim k As Integer
        Readmsg = ""
        k = InStr(iverstr, imsg)
        If k > 0 Then
            Readmsg = Mid(iverstr, k + Len(imsg))
        End If
        If k > 0 Then
            k = InStr(Readmsg, " ")
            If k > 1 Then
                Readmsg = Microsoft.VisualBasic.Left(Readmsg, k - 1)
            End If
        End If
    End Function

    Private Sub TimerReg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerReg.Tick
        ' TimerReg is one-shot; TStart_Tick enables it only while Reg is 0.
        TimerReg.Enabled = False
        MsgBox("欢迎使用本软件！软件还没有注册，注册后不再显示此对话框。（免费注册）！")
        Freg.ShowDialog(Me)
    End Sub

    Private Sub TlRegsvr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlRegsvr.Click
        ' A Reg above 0 counts as registered. Otherwise Freg opens with PanShow hidden, which the
        ' timed reminder leaves as it is.
        If My.Settings.Reg > 0 Then
            MsgBox("软件已经注册，注册号为：" & My.Settings.Reg & "。谢谢你的使用！")
        Else
            Freg.PanShow.Visible = False
            Freg.ShowDialog(Me)
        End If
    End Sub

    Private Sub THelp网站_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles THelp网站.Click
        Try
            System.Diagnostics.Process.Start("http://www.player-site.example")
        Catch ex As Exception
            ' Process.Start with a URL opens the default browser, and any failure is reported
            ' here.
            MsgBox("连接IE浏览器时出错，请检测IE连接是否正常！")
        End Try
    End Sub

    Private Sub THelp关于_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles THelp关于.Click
        AboutMe.ShowDialog(Me)
    End Sub

    Private Sub THelp说明_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles THelp说明.Click
        Try
            System.Diagnostics.Process.Start("http://www.player-site.example/player/help/help.htm")
        Catch ex As Exception
            MsgBox("连接IE浏览器时出错，请检测IE连接是否正常！")
        End Try
    End Sub

    Private Sub TBible_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBible.Tick
        Dim k As Integer

        ' TBible keeps itself enabled, so the layout repeats at its interval. The label sits right
        ' of a 220-pixel area, or right of PanEX plus 20 pixels; e.g. PCtrlS 800 wide and PanEX
        ' 300 wide give 800 - 220 - 300 = 280, so k = 540.
        TBible.Enabled = True
        If PanEX.Visible And ((PCtrlS.Width - 220) - PanEX.Width) < 220 Then
            LbBible.Visible = False
        Else
            k = IIf(PanEX.Visible, PanEX.Width + 20 + 220, 220)
            LbBible.Size = New Point(PCtrlS.Width - k, PCtrlS.Height)
            ' The label starts just below the visible area. TBibleMove then raises it one pixel
            ' per tick and stops at Top 0.
            LbBible.Location = New Point(k, PCtrlS.Height)
            LbBible.Parent = PCtrlS
            LbBible.BringToFront()
            LbBible.Visible = True
            TBibleMove.Enabled = True
        End If
    End Sub

    Private Sub TBibleMove_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBibleMove.Tick
        If LbBible.Top <= 0 Then
            TBibleMove.Enabled = False
        Else
            LbBible.Top -= 1
        End If
    End Sub

    Private Sub LbBible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbBible.Click
        System.Diagnostics.Process.Start("http://www.player-site.example")
    End Sub

    Private Sub Lba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
PFirstShow.Click, Lbc.Click, Lba.Click, Lbb.Click, Lbd.Click, Lbe.Click, Lbf.Click, Lbh.Click
        System.Diagnostics.Process.Start("http://www.player-site.example")
    End Sub

    Private Sub Picbk_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Picbk.Resize
        If PFirstShow.Visible Then
            ' Integer widths divided with "/" give a Double, which is rounded when the Point is
            ' built.
            PFirstShow.Location = New Point((Picbk.Width - PFirstShow.Width) / 2, _
                                        (Picbk.Height - PFirstShow.Height) / 2)
        End If
    End Sub

    Private Sub PanEX_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanEX.VisibleChanged

        ' Turning TBible off and on restarts its interval, so the label is laid out again once
        ' PanEX appears or hides.
        TBible.Enabled = False
        TBible.Enabled = True
        If PanEX.Visible And CkOp.Checked Then
            ' TBex holds a transparency percentage; e.g. 30 gives an opacity of 0.7. Biex is 1
            ' unless PanEX is visible and CkOp is checked.
            Biex = 1 - (TBex.Value / 100)
        Else
            Biex = 1
        End If
    End Sub

    Private Sub CkOp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkOp.CheckedChanged
        If PanEX.Visible Then
            ' Changes are saved and applied only while PanEX is visible. The value set in
            ' Fmain_Load therefore changes nothing else.
            My.Settings.CkOp = CkOp.Checked
            My.Settings.Save()
            If CkOp.Checked Then
                ' ExBk becomes fully transparent, while the current BexF(BCur) window takes the
                ' Biex opacity.
                ExBk.Opacity = 0
                Biex = 1 - (TBex.Value / 100)
                BexF(BCur).Opacity = Biex
            Else
                ExBk.Opacity = 1
                BexF(BCur).Opacity = 1
                Biex = 1
            End If
        End If
    End Sub

    Private Sub TBex_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBex.ValueChanged
        If PanEX.Visible Then
            My.Settings.Tbex = TBex.Value
            My.Settings.Save()
            If CkOp.Checked Then
                Biex = 1 - (TBex.Value / 100)
                BexF(BCur).Opacity = Biex
            End If
        End If
        ' The percentage label updates even while PanEX is hidden.
        Lbex.Text = TBex.Value & "%"
    End Sub

    Private Sub TBex_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBex.Scroll
    End Sub

    Private Sub Fmain_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
    End Sub

    Private Sub Tsound_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsound.Tick
        ' Tsound is one-shot: the volume is first set to 0, then to the stored level, or 0 when
        ' muted.
        BVp(BCur).SetVolume(0)

        BVp(BCur).SetVolume(IIf(My.Settings.Mute, 0, My.Settings.Volume))
        Tsound.Enabled = False
    End Sub

End Class
