<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class exFB
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanCover = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'PanCover
        '
        Me.PanCover.AllowDrop = True
        Me.PanCover.BackColor = System.Drawing.Color.Transparent
        Me.PanCover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanCover.Location = New System.Drawing.Point(0, 0)
        Me.PanCover.Name = "PanCover"
        Me.PanCover.Size = New System.Drawing.Size(284, 262)
        Me.PanCover.TabIndex = 2
        '
        'exFB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.PanCover)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "exFB"
        Me.ShowInTaskbar = False
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanCover As System.Windows.Forms.Panel
End Class
