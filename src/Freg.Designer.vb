<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Freg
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
        Me.components = New System.ComponentModel.Container
        Me.LbYes = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxPhone = New System.Windows.Forms.TextBox
        Me.TextChurch = New System.Windows.Forms.TextBox
        Me.TxAdd = New System.Windows.Forms.TextBox
        Me.TextUser = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.BtLater = New System.Windows.Forms.Button
        Me.BtReg = New System.Windows.Forms.Button
        Me.TimerReg = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxCode = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.PanShow = New System.Windows.Forms.Panel
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PanShow.SuspendLayout()
        Me.SuspendLayout()
        '
        'LbYes
        '
        Me.LbYes.AutoSize = True
        Me.LbYes.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LbYes.ForeColor = System.Drawing.Color.Red
        Me.LbYes.Location = New System.Drawing.Point(323, 18)
        Me.LbYes.Name = "LbYes"
        Me.LbYes.Size = New System.Drawing.Size(25, 16)
        Me.LbYes.TabIndex = 47
        Me.LbYes.Text = "√"
        Me.LbYes.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "*联系电话或邮箱"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(49, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "*地址（省市）"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(83, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "单位名称"
        '
        'TxPhone
        '
        Me.TxPhone.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxPhone.Location = New System.Drawing.Point(164, 142)
        Me.TxPhone.MaxLength = 16
        Me.TxPhone.Name = "TxPhone"
        Me.TxPhone.Size = New System.Drawing.Size(181, 26)
        Me.TxPhone.TabIndex = 40
        '
        'TextChurch
        '
        Me.TextChurch.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextChurch.Location = New System.Drawing.Point(164, 55)
        Me.TextChurch.Name = "TextChurch"
        Me.TextChurch.Size = New System.Drawing.Size(181, 26)
        Me.TextChurch.TabIndex = 39
        '
        'TxAdd
        '
        Me.TxAdd.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxAdd.Location = New System.Drawing.Point(164, 96)
        Me.TxAdd.MaxLength = 16
        Me.TxAdd.Name = "TxAdd"
        Me.TxAdd.Size = New System.Drawing.Size(181, 26)
        Me.TxAdd.TabIndex = 38
        '
        'TextUser
        '
        Me.TextUser.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextUser.Location = New System.Drawing.Point(164, 17)
        Me.TextUser.Name = "TextUser"
        Me.TextUser.Size = New System.Drawing.Size(181, 26)
        Me.TextUser.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(107, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "*姓名"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.BtLater, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.BtReg, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(118, 278)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(226, 35)
        Me.TableLayoutPanel2.TabIndex = 35
        '
        'BtLater
        '
        Me.BtLater.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtLater.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtLater.Location = New System.Drawing.Point(3, 5)
        Me.BtLater.Name = "BtLater"
        Me.BtLater.Size = New System.Drawing.Size(99, 25)
        Me.BtLater.TabIndex = 2
        Me.BtLater.Text = "暂不注册"
        '
        'BtReg
        '
        Me.BtReg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtReg.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtReg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtReg.Location = New System.Drawing.Point(108, 5)
        Me.BtReg.Name = "BtReg"
        Me.BtReg.Size = New System.Drawing.Size(76, 24)
        Me.BtReg.TabIndex = 0
        Me.BtReg.Text = "注册"
        '
        'TimerReg
        '
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(66, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "*注册码"
        '
        'TxCode
        '
        Me.TxCode.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxCode.Location = New System.Drawing.Point(136, 13)
        Me.TxCode.MaxLength = 16
        Me.TxCode.Name = "TxCode"
        Me.TxCode.Size = New System.Drawing.Size(181, 26)
        Me.TxCode.TabIndex = 51
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(37, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(317, 24)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "请将打开的网页中获得的注册码复制到其中，再点""注册""！" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（若不能正常获取注册码，请使用IE浏览器！）"
        '
        'PanShow
        '
        Me.PanShow.Controls.Add(Me.Label4)
        Me.PanShow.Controls.Add(Me.Label6)
        Me.PanShow.Controls.Add(Me.TxCode)
        Me.PanShow.Controls.Add(Me.LbYes)
        Me.PanShow.Location = New System.Drawing.Point(27, 182)
        Me.PanShow.Name = "PanShow"
        Me.PanShow.Size = New System.Drawing.Size(372, 85)
        Me.PanShow.TabIndex = 54
        Me.PanShow.Visible = False
        '
        'Freg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 324)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxPhone)
        Me.Controls.Add(Me.TextChurch)
        Me.Controls.Add(Me.TxAdd)
        Me.Controls.Add(Me.TextUser)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.PanShow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Freg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "软件注册"
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.PanShow.ResumeLayout(False)
        Me.PanShow.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbYes As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxPhone As System.Windows.Forms.TextBox
    Friend WithEvents TextChurch As System.Windows.Forms.TextBox
    Friend WithEvents TxAdd As System.Windows.Forms.TextBox
    Friend WithEvents TextUser As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtLater As System.Windows.Forms.Button
    Friend WithEvents BtReg As System.Windows.Forms.Button
    Friend WithEvents TimerReg As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxCode As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PanShow As System.Windows.Forms.Panel
End Class
