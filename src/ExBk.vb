''' <summary>
''' Right-clicking the form opens the main form's MainMenu at the cursor position; the Load handler
''' does nothing.
''' </summary>
Public Class ExBk

    Private Sub ExBk_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub ExBk_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If (e.Button = Windows.Forms.MouseButtons.Right) Then

            Fmain.MainMenu.Show(MousePosition)

        End If
    End Sub
End Class
