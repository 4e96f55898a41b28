''' <summary>
''' Checks the playlist held by the main form: the names behind ListSong, the PlayI index of the
''' playing row, adding, moving, deleting and scrolling rows, and the .lst files under Dirstr &amp;
''' "List/". The constructor empties the list through TListClean, and Add adds files by raising a
''' drop on ListSong. Rows joins the shown names with "|", so one string compares the whole list in
''' order. Answer is set before a click that asks for something, and the test then checks what that
''' click did with it.
''' </summary>
Public Class PlaylistTests
    Private ReadOnly Wav As String = MakeWav("list.wav", 3)
    Private ReadOnly Png As String = MakePng("list.png", 300, 200)

    Public Sub New()
        App.Start()
        Ui(Sub() Main.TListClean.PerformClick())
    End Sub

    Private Function Rows() As String
        ' BaviFileNameCount bounds the range, so only the first that many names are read.
        Return Ui(Function() String.Join("|", Enumerable.Range(0, BaviFileNameCount).Select(Function(i) BaviFileNameShow(i))))
    End Function

    Private Sub Add(ByVal ParamArray files() As String)
        Ui(Sub() Raise(Main.ListSong, "OnDragDrop", Drop(files)))
    End Sub

    <Fact>
    Public Sub FilesAreAddedByDropAndByTheAddButton()
        ' A text file is refused with a message naming it, and only the wav is added.
        Add(Wav, "/tmp/notes.txt")
        Assert.Contains(Said, Function(s) s.Contains("不支持的文件") And s.Contains("notes.txt"))
        Answer = Png
        Ui(Sub() Main.cmdnew.PerformClick())
        Assert.Equal(Wav & "|" & Png, Rows())
        Assert.Equal(2, Ui(Function() Main.ListSong.Items.Count))
    End Sub

    <Fact>
    Public Sub DeleteKeepsTheArraysParallelAndPlayIOnThePlayingItem()
        ' PlayI 2 is the second wav; deleting row 0 shifts it to row 1, and PlayI follows it to 1
        ' so it still marks the playing item.
        Add(Wav, Png, Wav)
        Ui(Sub()
               Settings.PlayI = 2
               Main.ListSong.SelectedIndex = 0
               Main.cmddel.PerformClick()
           End Sub)
        Assert.Equal(Png & "|" & Wav, Rows())
        Assert.Equal(1, Settings.PlayI)
        Ui(Sub()
               ' With no row selected, delete removes nothing and both rows stay.
               Main.ListSong.SelectedIndex = -1
               Main.cmddel.PerformClick()
           End Sub)
        Assert.Equal(2, Ui(Function() Main.ListSong.Items.Count))
    End Sub

    <Fact>
    Public Sub SelectedItemMovesDownAndUp()
        Add(Wav, Png)
        Ui(Sub()
               Main.ListSong.SelectedIndex = 0
               Main.cmdnext.PerformClick()
           End Sub)
        Assert.Equal(Png & "|" & Wav, Rows())
        Ui(Sub() Main.cmdpre.PerformClick())
        Assert.Equal(Wav & "|" & Png, Rows())
    End Sub

    <Fact>
    Public Sub DoubleClickPlaysTheRowAndPreviousNextWrap()
        ' gone.png is never written, so its row names a file that is absent.
        Add(Png, Wav, "/tmp/gone.png")
        Ui(Sub()
               Main.ListSong.SelectedIndex = 1
               Raise(Main.ListSong, "OnDoubleClick", EventArgs.Empty)
           End Sub)
        Assert.Equal(Wav, Ui(Function() Bavifile))
        Assert.Equal(1, Settings.PlayI)
        ' The marker sits one pixel below the top of row 1: BSongHeight plus the list's own Top.
        Assert.True(Ui(Function() Main.Pplay.Visible And Main.Pplay.Top = BSongHeight + Main.ListSong.Top + 1))
        Ui(Sub() Raise(Main.ImageLeft, "OnClick", EventArgs.Empty))
        Assert.Equal(Png, Ui(Function() Bavifile))
        ' Previous from row 0 wraps to row 2, the absent file: PlayI moves there but Bavifile
        ' still holds the picture; next from row 2 then wraps to row 0.
        Ui(Sub() Raise(Main.ImageLeft, "OnClick", EventArgs.Empty))
        Assert.Equal(2, Settings.PlayI)
        Assert.Equal(Png, Ui(Function() Bavifile))
        Ui(Sub() Raise(Main.ImageRight, "OnClick", EventArgs.Empty))
        Assert.Equal(0, Settings.PlayI)
    End Sub

    <Fact>
    Public Sub LongListScrollsWithWheelAndBarTogetherWithTheMarker()
        ' Forty rows overflow the list, so the scroll bar shows, and one wheel notch of -120 moves
        ' the list up one row height.
        Add(Enumerable.Repeat(Png, 40).ToArray)
        Assert.True(Ui(Function() Main.VSListSong.Visible))
        Ui(Sub()
               Settings.PlayI = 3
               Raise(Main.ListSong, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
           End Sub)
        Assert.Equal(-BSongHeight, Ui(Function() Main.ListSong.Top))
        ' The marker follows the scroll: row 3 at 3 * BSongHeight, plus a Top of -BSongHeight,
        ' plus 1, gives 2 * BSongHeight + 1.
        Assert.Equal(2 * BSongHeight + 1, Ui(Function() Main.Pplay.Top))
        Ui(Sub() Main.VSListSong.Value = Main.VSListSong.Maximum)
        ' At the bar's maximum the list's Top is that maximum negated.
        Assert.Equal(-Ui(Function() Main.VSListSong.Maximum), Ui(Function() Main.ListSong.Top))
        ' A list emptied after the scroll starts again at the top, where its new rows show.
        Answer = "滚动后"
        For Each emptying As ToolStripItem In {Main.TListNew, Main.TListClean}
            Add(Enumerable.Repeat(Png, 40).ToArray)
            Ui(Sub()
                   Raise(Main.ListSong, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
                   emptying.PerformClick()
               End Sub)
            Add(Png)
            Assert.Equal(0, Ui(Function() Main.ListSong.Top))
        Next
    End Sub

    <Fact>
    Public Sub ListFilesAreMadeRenamedOpenedAndDeleted()
        ' Earlier runs' list files are removed first; each entry in a .lst file is written as "#"
        ' & path & "^".
        For Each f As String In {"新表1", "改名", "旧表"}
            File.Delete(Dirstr & "List/" & f & ".lst")
        Next
        File.WriteAllText(Dirstr & "List/旧表.lst", "#" & Png & "^")
        ' The answer "新表/1" gives a list named "新表1".
        Answer = "新表/1"
        Ui(Sub() Main.TListNew.PerformClick())
        Assert.Equal("新表1", Ui(Function() Main.BtSl.Text))
        Add(Wav, Png)
        Answer = "改名"
        Ui(Sub() Main.TListRename.PerformClick())
        ' By the time the old list is open, 改名.lst holds the two rows added before the rename, and
        ' the rows shown are the old file's one picture.
        Answer = Dirstr & "List/旧表.lst"
        Ui(Sub() Main.TListOpen.PerformClick())
        Assert.Equal("#" & Wav & "^#" & Png & "^", File.ReadAllText(Dirstr & "List/改名.lst"))
        Assert.Equal(Png, Rows())
        ' TListDel removes the open list's file and hides ListSong; opening 改名.lst shows it again
        ' with its two rows.
        Ui(Sub() Main.TListDel.PerformClick())
        Assert.False(File.Exists(Dirstr & "List/旧表.lst"))
        Assert.False(Ui(Function() Main.ListSong.Visible))
        Answer = Dirstr & "List/改名.lst"
        Ui(Sub() Main.TListOpen.PerformClick())
        Assert.True(Ui(Function() Main.ListSong.Visible))
        Assert.Equal(Wav & "|" & Png, Rows())
    End Sub

    <Fact>
    Public Sub ListIsSavedAtCloseAndReopenedAtStart()
        File.Delete(Dirstr & "List/播放列表.lst")
        Ui(Sub()
               ' A first start: no saved list, and the designer's list, named and with no file.
               Settings.MovieFiles = ""
               Main.BtSl.Text = "播放列表"
               Main.BtSl.Tag = Nothing
               Raise(Main, "OnLoad", EventArgs.Empty)
               Main.TStart.Enabled = False
           End Sub)
        Add(Png, Wav)
        ' Closing saves the open list to List\播放列表.lst and records that path, with a backslash, in
        ' MovieFiles; after a clean, the next OnLoad reads the rows back in order.
        Ui(Sub() Raise(Main, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False)))
        Assert.Equal(Dirstr & "List\播放列表.lst", Settings.MovieFiles)
        Assert.Equal("#" & Png & "^#" & Wav & "^", File.ReadAllText(Dirstr & "List/播放列表.lst"))
        Ui(Sub()
               Main.TListClean.PerformClick()
               Raise(Main, "OnLoad", EventArgs.Empty)
               Main.TStart.Enabled = False
           End Sub)
        Assert.Equal(Png & "|" & Wav, Rows())
    End Sub
End Class
