Namespace My
    ''' <summary>
    ''' The start: Fmain is the main form.
    ''' </summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.nordanix.Fmain
        End Sub
    End Class
End Namespace
