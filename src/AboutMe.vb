''' <summary>
''' 关于软件: the program's name and version, and a button that closes it.
''' </summary>
Public Class AboutMe
    Inherits System.Windows.Forms.Form

    Friend WithEvents LbName As New Label
    Friend WithEvents BtOk As New Button

    Public Sub New()
        Me.Text = "关于软件"
        Me.ClientSize = New Size(260, 100)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        ' The label shows the fixed name, a space, then the value of Tver. AutoSize below lets the
        ' label widen to fit that text.
        LbName.Text = "nordanix " & Tver
        LbName.Location = New Point(20, 20)
        LbName.AutoSize = True
        BtOk.Text = "确定"
        BtOk.Location = New Point(170, 60)
        ' When the form is opened with ShowDialog, a click sets the result to OK and closes the
        ' form.
        BtOk.DialogResult = DialogResult.OK
        Me.Controls.Add(LbName)
        Me.Controls.Add(BtOk)
        ' Pressing Enter acts as a click on BtOk.
        Me.AcceptButton = BtOk
    End Sub
End Class
