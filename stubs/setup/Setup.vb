' Stand-in for the update installer that PlayerVer.txt's "Web:" address names: the real one comes
' from the program's web site, which can't be had here. It only says that it ran.
Module Setup
    Sub Main()
        System.Console.WriteLine("nordanix update stand-in ran")
    End Sub
End Module
