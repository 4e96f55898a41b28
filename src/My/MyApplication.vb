Namespace My
    ''' <summary>
    ''' The start: Fmain is the main form; the settings are saved when the program ends.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.nordanix.Fmain
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
            My.Settings.Save()
        End Sub
    End Class
End Namespace
