''' <summary>
''' Checks what the app does with the site at start and from its menus: the update offer and its
''' download form, the verse of the day, the welcome and registration prompts, and the help, site
''' and about entries. Answer is emptied at construction. Shown messages are looked for in Said,
''' through WaitFor where they come after start.
''' </summary>
Public Class SiteTests
    Public Sub New()
        App.Start()
        Answer = ""
    End Sub

    <Fact>
    Public Sub StartOffersTheUpdateStartsItsDownloadAndShowsTheVerseOfTheDay()
        Assert.True(WaitFor(Function() Said.Any(Function(s) s.Contains("发现新版本2.0"))))
        ' The update offer opens a DDownSetup; once its download is done, the install button is
        ' on, the other button reads "关闭" and the file is under temp.
        Dim down As DDownSetup = Ui(Function() Application.OpenForms.OfType(Of DDownSetup).First)
        Assert.Equal("http://www.player-site.example/player/setup.exe", down.UrlFile)
        Assert.True(WaitFor(Function() down.BtSetup.Enabled And down.BtCancelorSetup.Text = "关闭"))
        Assert.True(File.Exists(Dirstr & "temp/setup.exe"))
        Ui(Sub() down.BtCancelorSetup.PerformClick())
        ' A download that fails offers no install.
        Dim failed As DDownSetup = Ui(Function() New DDownSetup With {.UrlFile = "http://www.player-site.example/player/missing.exe"})
        Ui(Sub() failed.Show())
        Assert.True(WaitFor(Function() failed.BtCancelorSetup.Text = "关闭"))
        Assert.False(Ui(Function() failed.BtSetup.Enabled))
        Ui(Sub() failed.Close())
        Dim lines() As String = File.ReadAllLines(Dirstr & "Bbible.txt")
        Assert.Equal(lines(Today.DayOfYear Mod lines.Length), Ui(Function() Main.LbBible.Text))
    End Sub

    <Fact>
    Public Sub UnregisteredStartShowsTheWelcomeNoteAndTheRegistrationForm()
        Assert.True(WaitFor(Function() Said.Any(Function(s) s.Contains("欢迎使用本软件"))))
        Assert.True(WaitFor(Function() Said.Any(Function(s) s.Contains("*注册码"))))
    End Sub

    <Fact>
    Public Sub RegistrationNeedsTheFieldsOpensThePageAndRefusesAWrongCode()
        Dim f As Freg = Ui(Function() nordanix.My.MyProject.Forms.Freg)
        ' With Reg 0 and an empty user field, the register button asks for the required fields.
        Ui(Sub()
               Settings.Reg = 0
               f.Show()
               f.TextUser.Text = ""
               f.BtReg.PerformClick()
           End Sub)
        Assert.Contains(Said, Function(s) s.Contains("必须填写"))
        Ui(Sub()
               f.TextUser.Text = "张三"
               f.TxAdd.Text = "北京"
               f.TxPhone.Text = "123"
               f.BtReg.PerformClick()
           End Sub)
        ' Debian's Mono 6.8 does not hand an address to a browser: Process.Start refuses it, and
        ' the form shows its own message in place of the code field.
        Assert.True(Ui(Function() f.PanShow.Visible) Or Said.Any(Function(s) s.Contains("连接IE浏览器时出错")))
        Ui(Sub() f.PanShow.Visible = True)
        ' A code of "1" is refused and Reg stays 0; BtLater then hides the form.
        Ui(Sub()
               f.TxCode.Text = "1"
               f.BtReg.PerformClick()
           End Sub)
        Assert.Contains(Said, Function(s) s.Contains("注册码不正确"))
        Assert.Equal(0, Settings.Reg)
        Ui(Sub() f.BtLater.PerformClick())
        Assert.False(Ui(Function() f.Visible))
    End Sub

    <Fact>
    Public Sub HelpAndSiteLinksTryTheBrowserAndAboutShowsTheVersion()
        ' F1 and the site link each try the browser and add one error message, so the count rises
        ' by 2; About shows the name with Tver.
        Dim before As Integer = Said.Where(Function(s) s.Contains("连接IE浏览器时出错")).Count
        Ui(Sub()
               Main.PKey(Keys.None, Keys.F1)
               Main.THelp网站.PerformClick()
           End Sub)
        Assert.Equal(before + 2, Said.Where(Function(s) s.Contains("连接IE浏览器时出错")).Count)
        Ui(Sub() Main.THelp关于.PerformClick())
        Assert.Contains(Said, Function(s) s.Contains("nordanix " & Tver))
    End Sub
End Class
