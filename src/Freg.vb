''' <summary>
''' Runs a two-step registration dialog, with PanShow's visibility deciding which step a BtReg click
''' performs. While the panel is hidden, a click checks the required fields, opens a registration
''' URL built from them and Mbl.Brnd, and then reveals the panel. After that, TxCode_TextChanged
''' checks each edit of the code and shows LbYes on a match, and the next BtReg click saves the code
''' to My.Settings.Reg only if LbYes is showing.
''' </summary>
Public Class Freg

    Private Sub Freg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub BtReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtReg.Click
        If PanShow.Visible Then
            If LbYes.Visible Then
                ' Only reached when TxCode_TextChanged has shown LbYes; the numeric value of the
                ' text is stored, not the text itself.
                My.Settings.Reg = Val(TxCode.Text)
                My.Settings.Save()
                MsgBox("恭喜你，注册成功！")
                Me.Close()

            Else
                MsgBox("注册码不正确，请重新输入！")
            End If
        Else
            ' Or evaluates all three checks, and any field that is blank after trimming blocks the
            ' request; the church name is optional and becomes "Nothing" on the next lines.
            If Trim(TxAdd.Text) = "" Or Trim(TxPhone.Text) = "" Or Trim(TextUser.Text) = "" Then
                MsgBox("姓名、地址、联系电话或邮箱 必须填写！")
            Else
                Dim str1 As String = "http://www.player-register.example/GqPlay/GqPlayReg/"
                Try
                    Dim str2 As String = IIf(Trim(TextChurch.Text) = "", "Nothing", Trim(TextChurch.Text))      '教会名称
                    Dim str3 As String = str1 & "?TxU=" & TextUser.Text & "&TxCh=" & str2 & "&TxN=" & Mbl.Brnd & "&TxAdd=" & TxAdd.Text & "&TxPhone=" & TxPhone.Text
                    '前部第一个?标示参数开始，&标示相接的第二个与之前的参数
                    Process.Start(str3)
                    ' Only reached if Process.Start did not throw, and it moves later BtReg clicks
                    ' into the code-checking branch.
                    PanShow.Visible = True
                Catch ex As Exception
                    MsgBox("连接IE浏览器时出错，请检测IE连接是否正常！")
                End Try
            End If
        End If
    End Sub

    Private Sub TxCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxCode.TextChanged
        Dim code As Integer = CInt(Val(TxCode.Text))
        ' If Mbl.Brnd is 5, typing 12345683 gives 12345683 - 12345678 = 5 and LbYes shows. Empty
        ' or non-numeric text gives Val = 0, so 0 - 12345678 is compared instead.
        If code - 12345678 = Mbl.Brnd Then
            LbYes.Visible = True
        Else
            LbYes.Visible = False
        End If
    End Sub

    Private Sub BtLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtLater.Click
        Me.Close()
    End Sub

End Class
