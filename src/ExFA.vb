''' <summary>
''' Right-clicking PanCover opens the main form's MainMenu at the cursor, and each key pressed on
''' the form is passed with its modifiers to Fmain.PKey.
''' </summary>
Public Class ExFA

    Private Sub PanCover_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanCover.MouseDown
    If (e.Button = Windows.Forms.MouseButtons.Right) Then

            Fmain.MainMenu.Show(MousePosition)

        End If
    End Sub

    Private Sub exFA_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Fmain.PKey(e.Modifiers, e.KeyCode)
    End Sub
End Class
