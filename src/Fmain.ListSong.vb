' Runs the main form's owner-drawn playlist and its two-layer video display, where layer BCur is
' the incoming one and layer (BCur + 1) Mod 2 is the outgoing one. The constructor creates the VLC
' players and binds the layer players to their render windows. TMoveAdd then animates a switch
' from the outgoing layer to the incoming one, by zoom or by fade, while cross-fading the volume.
' The list uses a fixed row height, Mbl.BSongHeight, so row index, item height, marker position
' and wheel steps all share one unit. Pplay marks the playing row, My.Settings.PlayI. MouseDown
' records the drag start and MouseUp either snaps the list back or arms the TSongListMove flick
' timer.
Imports Microsoft.Win32
Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Bitmap

Partial Public Class Fmain
    Inherits System.Windows.Forms.Form

    Private WithEvents BtShow As System.Windows.Forms.Button

    Public Sub New()
        Dim pluginsDirectory As String
        BtbmovieTrue = False
        IsBkFile = False
        BshowPMode = 1
        Me.SongMove = 0
        BsongDD = False
        BsongChange = False
        BupdataYes = False
        BupdataVer = ""
        BupdataWww = ""
        BupdataMsg = ""
        BupdataDone = False
        SetNetDownYes = False
        Bbible = ""
        InitializeComponent()
        ' The plugin path depends on the process working directory, not on the executable's
        ' folder.
        pluginsDirectory = System.Environment.CurrentDirectory + "\plugins\"
        Mbl.VP = New VlcPlayer(pluginsDirectory)
        Mbl.Exvp = New VlcPlayer(pluginsDirectory)
        ' BVp(0) and BVp(1) pair with the FA and FB windows, and BexVp(0) and BexVp(1) pair with
        ' the ExFA and exFB windows, matching the two alternating layers.
        Mbl.BVp(0) = New VlcPlayer(pluginsDirectory)
        Mbl.BVp(1) = New VlcPlayer(pluginsDirectory)
        Mbl.BexVp(0) = New VlcPlayer(pluginsDirectory)
        Mbl.BexVp(1) = New VlcPlayer(pluginsDirectory)
        IsPlaying = False
        Mbl.BVp(0).SetRenderWindow(FA.Handle)
        Mbl.BVp(1).SetRenderWindow(FB.Handle)
        Mbl.BexVp(0).SetRenderWindow(ExFA.Handle)
        Mbl.BexVp(1).SetRenderWindow(exFB.Handle)
    End Sub


    Private Sub TMoveAdd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMoveAdd.Tick
        ' Any item other than the two handled texts falls to Case Else, which stops the timer at
        ' once, so the layer switch then happens with no animation.
        Select Case Cb切换效果.SelectedItem
            Case "中心放大"
                ' ChangeN is only incremented here, so the animation starts from whatever value it
                ' holds when the timer is enabled; ChangeN * ChangePoint is the fraction done, and
                ' with ChangePoint 0.1 the tenth tick completes the zoom.
                Me.ChangeN = Me.ChangeN + 1

                ' On completion the incoming layer snaps to the exact full size and the outgoing
                ' layer is stopped and hidden, so rounding in the scaled sizes never leaves a gap.
                If Me.ChangeN * Me.ChangePoint >= 1 Then

                    Mbl.BF(BCur).Size = New Point(Me.Picbk.Width, Me.Picbk.Height)
                    Mbl.BF(BCur).Location = Me.PointToScreen(Me.Picbk.Location)


                    If ExBk.Visible Then
                        Mbl.BexF(BCur).Size = ExBk.Size
                        Mbl.BexF(BCur).Location = ExBk.Location
                    End If


                    If Mbl.BF((BCur + 1) Mod 2).Tag = "mov" Then
                        Mbl.BVp(((BCur + 1) Mod 2)).Stop()
                        If ExBk.Visible Then
                            Mbl.BexVp(((BCur + 1) Mod 2)).Stop()
                        End If
                    End If

                    Mbl.BF((BCur + 1) Mod 2).Visible = False
                    If ExBk.Visible Then
                        Mbl.BexF(((BCur + 1) Mod 2)).Visible = False
                    End If
                    Me.TMoveAdd.Enabled = False
                Else
                    ' The layer grows around the centre of Picbk: the offset is half the unused
                    ' width and height, so at fraction 0.5 on a 400-wide area the layer is 200
                    ' wide and sits 100 from the left.
                    Mbl.BF(BCur).Size = New Point(Me.Picbk.Width * Me.ChangeN * Me.ChangePoint, Me.Picbk.Height * Me.ChangeN * Me.ChangePoint)
                    Mbl.BF(BCur).Location = New Point(Me.PointToScreen(Me.Picbk.Location).X + (Me.Picbk.Width - Mbl.BF(BCur).Width) / 2, Me.PointToScreen(Me.Picbk.Location).Y + (Me.Picbk.Height - Mbl.BF(BCur).Height) / 2)
                    If ExBk.Visible Then
                        Mbl.BexF(BCur).Size = New Point(ExBk.Width * Me.ChangeN * Me.ChangePoint, ExBk.Height * Me.ChangeN * Me.ChangePoint)
                        Mbl.BexF(BCur).Location = New Point(ExBk.Left + (ExBk.Width - Mbl.BexF(BCur).Width) / 2, ExBk.Top + (ExBk.Height - Mbl.BexF(BCur).Height) / 2)
                    End If

                End If

                If My.Settings.Mute = False Then
                    ' The incoming volume rises with the fraction only while it is still below the
                    ' setting, and the outgoing volume falls with the complement only while it is
                    ' above zero.
                    If Mbl.BVp(BCur).GetVolume < My.Settings.Volume Then Mbl.BVp(Mbl.BCur).SetVolume(My.Settings.Volume * Me.ChangeN * Me.ChangePoint)
                    If Mbl.BVp(((BCur + 1) Mod 2)).GetVolume > 0 Then Mbl.BVp(((BCur + 1) Mod 2)).SetVolume(My.Settings.Volume * (1 - Me.ChangeN * Me.ChangePoint))
                End If


            Case "透明过渡"
                ' The incoming opacity rises by ChangePoint per tick, and the external layer
                ' mirrors it scaled by Mbl.Biex.
                Mbl.BF(Mbl.BCur).Opacity = Mbl.BF(Mbl.BCur).Opacity + Me.ChangePoint
                If ExBk.Visible Then
                    Mbl.BexF(BCur).Opacity = Mbl.BF(Mbl.BCur).Opacity * Mbl.Biex
                End If
                ' The outgoing layer is decremented only while at least one step remains, so its
                ' opacity never goes below zero.
                If Mbl.BF(((BCur + 1) Mod 2)).Opacity >= Me.ChangePoint Then
                    Mbl.BF(((BCur + 1) Mod 2)).Opacity = Mbl.BF(((BCur + 1) Mod 2)).Opacity - Me.ChangePoint
                    If ExBk.Visible Then
                        Mbl.BexF(((BCur + 1) Mod 2)).Opacity = Mbl.BF(((BCur + 1) Mod 2)).Opacity * Mbl.Biex
                    End If
                End If

                If My.Settings.Mute = False Then
                    If Mbl.BVp(BCur).GetVolume < My.Settings.Volume Then Mbl.BVp(Mbl.BCur).SetVolume(My.Settings.Volume * Mbl.BF(BCur).Opacity)
                    If Mbl.BVp(((BCur + 1) Mod 2)).GetVolume > 0 Then Mbl.BVp(((BCur + 1) Mod 2)).SetVolume(My.Settings.Volume * Mbl.BF(((BCur + 1) Mod 2)).Opacity)
                End If


                ' The fade ends once one more step would pass 1; for example, with ChangePoint
                ' 0.05 it ends after the opacity passes 0.95 and is snapped to exactly 1.
                If Mbl.BF(Mbl.BCur).Opacity > 1 - Me.ChangePoint Then
                    Mbl.BF(Mbl.BCur).Opacity = 1
                    If ExBk.Visible Then
                        Mbl.BexF(BCur).Opacity = Mbl.Biex
                    End If
                    Me.TMoveAdd.Enabled = False
                    If Mbl.BF(((BCur + 1) Mod 2)).Tag = "mov" Then
                        Mbl.BVp(((BCur + 1) Mod 2)).Stop()
                        If ExBk.Visible Then
                            Mbl.BexVp(((BCur + 1) Mod 2)).Stop()
                        End If
                    End If


                    Mbl.BF(((BCur + 1) Mod 2)).Visible = False
                    If ExBk.Visible Then
                        Mbl.BexF(((BCur + 1) Mod 2)).Visible = False
                    End If
                End If


            Case Else
                Me.TMoveAdd.Enabled = False
        End Select
    End Sub


    Private Sub Fmain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' On Error Resume Next lets the form close even if saving the settings or writing the file
        ' fails.
        On Error Resume Next
        Dim tem As String
        Dim d As Int32
        If ListSong.Enabled Then

            tem = ""
            For d = 0 To BaviFileNameCount - 1
                ' Each entry is wrapped as "#path^", so files a and b give "#a^#b^"; the text
                ' overwrites the file named by BtSl.Tag, which is also stored as the MovieFiles
                ' setting.
                tem = tem & "#" & BaviFileNameShow(d) & "^"
            Next d
            My.Settings.MovieFiles = BtSl.Tag
            My.Settings.Save()
            My.Computer.FileSystem.WriteAllText(BtSl.Tag, tem, False)
        End If


    End Sub


    Private Sub ListSong_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListSong.LocationChanged
        ' The marker follows the list as it scrolls: with PlayI 3, row height 30 and ListSong.Top
        ' -60, it lands at Y 31.
        Pplay.Location = New System.Drawing.Point(2, My.Settings.PlayI * Mbl.BSongHeight + ListSong.Top + 1)
    End Sub

    Private Sub ListSong_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListSong.DoubleClick
        ' A double-click on an empty area selects nothing, so it is ignored.
        If ListSong.SelectedIndex < 0 Then Exit Sub
        ' A missing file is not played and PlayI is left unchanged, yet the marker still moves to
        ' the clicked row.
        If My.Computer.FileSystem.FileExists(BaviFileNameShow(ListSong.SelectedIndex)) Then
            Mbl.Bavifile = BaviFileNameShow(ListSong.SelectedIndex)
            My.Settings.PlayI = ListSong.SelectedIndex
            My.Settings.Save()
            PlayFile(Mbl.Bavifile, False)
        End If
        Pplay.Location = New System.Drawing.Point(2, ListSong.SelectedIndex * Mbl.BSongHeight + ListSong.Top + 1)
        Pplay.Visible = True
        ' While BsongDD is True, MouseUp skips its drag handling and then clears the flag, so a
        ' double-click does not also scroll or snap the list.
        BsongDD = True
        ' Refresh redraws every row so the red colour moves to the new PlayI row.
        ListSong.Refresh()
    End Sub

    Private Sub ListSong_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListSong.DrawItem
        e.DrawBackground()
        Dim Brc As Color
        ' The text box is inset one pixel and kept five pixels short of the right edge.
        Dim rectf As New RectangleF(e.Bounds.X + 1, e.Bounds.Y + 1, e.Bounds.Width - 5, e.Bounds.Height - 0)
        Dim rect As New Rectangle(e.Bounds.X + 1, e.Bounds.Y + 1, e.Bounds.Width - 5, e.Bounds.Height - 0)
        Dim stf As New StringFormat
        stf.LineAlignment = StringAlignment.Center
        stf.Alignment = StringAlignment.Near
        Brc = Color.Black
        ' Only the row that equals PlayI is drawn red, and a negative PlayI colours no row.
        If My.Settings.PlayI = e.Index And My.Settings.PlayI >= 0 Then Brc = Color.Red
        ' Index is -1 when the list has no items, and then only the background is drawn.
        If e.Index >= 0 Then
            Using f As New Font(Me.Font.Name, 9), br As New System.Drawing.SolidBrush(Brc)
                e.Graphics.DrawString(sender.Items(e.Index), f, br, rectf, stf)
            End Using
        End If
        stf.Dispose()
    End Sub

    Private Sub ListSong_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles ListSong.MeasureItem
        ' Every row gets the same height, which the row, marker and wheel arithmetic elsewhere in
        ' this class depends on.
        e.ItemHeight = Mbl.BSongHeight
    End Sub


    Private Sub ListSong_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The row comes from Y divided by row height, clamped to the last item; Max keeps a
        ' negative Y at row 0.
        sender.SelectedIndex = Math.Min(sender.Items.Count - 1, Math.Max(0, Int(e.Y / Mbl.BSongHeight)))
    End Sub

    Private Sub ListSong_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListSong.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The start point, the list and marker positions and the press time are kept for
            ' MouseUp, and stopping the flick timer halts any inertial scroll still running.
            BeforeMousePoint = Control.MousePosition
            Mbl.BBeforeLocation = ListSong.Location
            Mbl.BBeforeLocation2 = Pplay.Location
            SongOldTime = Date.Now
            TSongListMove.Enabled = False
        End If
    End Sub

    Private Sub ListSong_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If BsongDD = False Then
                ' p is the vertical screen distance dragged, positive when dragging down.
                Dim p As Int32 = Control.MousePosition.Y - BeforeMousePoint.Y
                If VSListSong.Visible Then
                    ' And binds tighter than Or, so the list snaps back when it is dragged down at
                    ' the top or dragged up at the bottom.
                    If VSListSong.Value = 0 And p > 0 Or VSListSong.Value = VSListSong.Maximum And p < 0 Then
                        ListSong.Top = Mbl.BBeforeLocation.Y
                        Pplay.Top = Mbl.BBeforeLocation2.Y
                    Else
                        Dim d As Date = Date.Now
                        Dim ts As TimeSpan = d.Subtract(SongOldTime)
                        ' Routing the seconds through an OLE date and the "0.000" format leaves
                        ' ttem as the elapsed seconds rounded to milliseconds.
                        Dim da As System.DateTime = System.DateTime.FromOADate(ts.TotalSeconds)
                        Dim ttem As Single = Val(Format(da.ToOADate, "0.000"))
                        If ttem < 0.4 And Math.Abs(p) > PanList.Width / 4 Then
                            TSongListMove.Enabled = False
                            ' A quick long drag becomes a flick speed; for example, 200 pixels in
                            ' 0.2 s gives 200 / 0.3 ≈ 667, and times under 0.1 s are treated as
                            ' 0.1.
                            SongMove = p / (Math.Max(ttem, 0.1) * 1.5)
                            TSongListMove.Tag = ListSong.Name
                            TSongListMove.Enabled = True
                        End If
                        ' The scrollbar value is synced to how far the list has been moved up,
                        ' clamped to its range.
                        VSListSong.Value = Math.Min(Math.Max(0, -ListSong.Top), VSListSong.Maximum)
                    End If
                Else
                    ' With no scrollbar, the whole list fits, so any drag is undone.
                    ListSong.Top = Mbl.BBeforeLocation.Y
                    Pplay.Top = Mbl.BBeforeLocation2.Y
                End If
            End If
            BsongDD = False
        End If
    End Sub

    ''' <summary>
    ''' Wheel events on the list, its buttons and the scrollbar all scroll the same list.
    ''' </summary>
    Private Sub ListSong_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListSong.MouseWheel, cmdpre.MouseWheel, cmdnext.MouseWheel, cmdnew.MouseWheel, cmddel.MouseWheel, VSListSong.MouseWheel
        If VSListSong.Visible Then
            If e.Delta < 0 Then
                ' Wheel down moves the value one row height further and up moves it one row height
                ' back, each clamped to the scrollbar's range.
                If VSListSong.Value + Mbl.BSongHeight > VSListSong.Maximum Then
                    VSListSong.Value = VSListSong.Maximum
                Else
                    VSListSong.Value = VSListSong.Value + Mbl.BSongHeight
                End If
            Else
                If VSListSong.Value - Mbl.BSongHeight < VSListSong.Minimum Then
                    VSListSong.Value = VSListSong.Minimum
                Else
                    VSListSong.Value = VSListSong.Value - Mbl.BSongHeight
                End If
            End If
        End If
    End Sub

End Class
