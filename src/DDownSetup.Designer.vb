<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DDownSetup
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
        Me.components = New System.ComponentModel.Container()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Lbdown = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtCancelorSetup = New System.Windows.Forms.Button()
        Me.Tdown = New System.Windows.Forms.Timer(Me.components)
        Me.BtSetup = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 41)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(433, 19)
        Me.ProgressBar1.TabIndex = 1
        '
        'Lbdown
        '
        Me.Lbdown.AutoSize = True
        Me.Lbdown.Location = New System.Drawing.Point(6, 72)
        Me.Lbdown.Name = "Lbdown"
        Me.Lbdown.Size = New System.Drawing.Size(41, 12)
        Me.Lbdown.TabIndex = 2
        Me.Lbdown.Text = "Label1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ProgressBar1)
        Me.GroupBox1.Controls.Add(Me.Lbdown)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(454, 113)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "下载"
        '
        'BtCancelorSetup
        '
        Me.BtCancelorSetup.Location = New System.Drawing.Point(147, 131)
        Me.BtCancelorSetup.Name = "BtCancelorSetup"
        Me.BtCancelorSetup.Size = New System.Drawing.Size(83, 33)
        Me.BtCancelorSetup.TabIndex = 15
        Me.BtCancelorSetup.Text = "取消"
        Me.BtCancelorSetup.UseVisualStyleBackColor = True
        '
        'Tdown
        '
        Me.Tdown.Interval = 1000
        '
        'BtSetup
        '
        Me.BtSetup.Enabled = False
        Me.BtSetup.Location = New System.Drawing.Point(246, 131)
        Me.BtSetup.Name = "BtSetup"
        Me.BtSetup.Size = New System.Drawing.Size(83, 33)
        Me.BtSetup.TabIndex = 14
        Me.BtSetup.Text = "安装"
        Me.BtSetup.UseVisualStyleBackColor = True
        '
        'DDownSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 179)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtCancelorSetup)
        Me.Controls.Add(Me.BtSetup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DDownSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "软件更新"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Lbdown As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtCancelorSetup As System.Windows.Forms.Button
    Friend WithEvents Tdown As System.Windows.Forms.Timer
    Friend WithEvents BtSetup As System.Windows.Forms.Button

End Class
