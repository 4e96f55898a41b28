''' <summary>
''' Sends key presses to Fmain.PKey, and right clicks on PanCover open Fmain.MainMenu at the cursor.
''' Left clicks do nothing.
''' </summary>
Public Class exFB

    Private Sub PanCover_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanCover.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then Fmain.MainMenu.Show(MousePosition)
    End Sub
    Private Sub exFB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Fmain.PKey(e.Modifiers, e.KeyCode)
    End Sub
End Class
