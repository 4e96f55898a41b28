Imports System.Net

Public Class DDownSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created in the Load handler; its progress and completion events drive this form's state.
    ''' </summary>
    Private WithEvents myWebclient As Net.WebClient
    ''' <summary>
    ''' Holds the byte count from the previous timer tick, so each tick can report what arrived
    ''' since the last one.
    ''' </summary>
    Private LastReceiveBytes As Long
    Private ReceiveBytes As Long
    Private TotalBytes As Long
    Private Progress As Integer

    ''' <summary>
    ''' The button's role depends on its caption: while a download runs it cancels, and the
    ''' completion handler then closes the form; otherwise it closes the form directly.
    ''' </summary>
    Private Sub BtCancelorSetup_Click(sender As Object, e As EventArgs) Handles BtCancelorSetup.Click
        If BtCancelorSetup.Text = "取消" Then
            myWebclient.CancelAsync()
        Else
            Close()
        End If
    End Sub
    ''' <summary>
    ''' Cancelled downloads close the form. Failures stop the timer and show the error message.
    ''' Success enables the setup button.
    ''' </summary>
    Private Sub myWebclient_DownloadFileCompleted(ByVal sender As Object, ByVal e As _
System.ComponentModel.AsyncCompletedEventArgs) Handles myWebclient.DownloadFileCompleted
        If e.Cancelled Then
            Close()
        ElseIf e.Error IsNot Nothing Then
            Tdown.Enabled = False
            BtCancelorSetup.Text = "关闭"
            Lbdown.Text = "下载失败：" & e.Error.Message
        Else
            BtCancelorSetup.Text = "关闭"
            BtSetup.Enabled = True
        End If
    End Sub

    Private Sub myWebclient_DownloadProgressChanged(ByVal sender As Object, ByVal e As _
System.Net.DownloadProgressChangedEventArgs) Handles myWebclient.DownloadProgressChanged
        ' Taking the larger value keeps Value within Maximum even when the total size is unknown,
        ' since WebClient then reports -1.
        ProgressBar1.Maximum = Math.Max(e.TotalBytesToReceive, e.BytesReceived)
        ProgressBar1.Value = e.BytesReceived

        ' Only stores the figures; the timer formats them, so the label refreshes at the timer's
        ' pace rather than on every event.
        ReceiveBytes = e.BytesReceived
        TotalBytes = e.TotalBytesToReceive
        Progress = e.ProgressPercentage
    End Sub

    Private Sub Tdown_Tick(sender As System.Object, e As System.EventArgs) Handles Tdown.Tick '计时器
        ' For example, 3145728 bytes shows as 3M. The speed is the number of KB received since the
        ' previous tick.
        Lbdown.Text = "文件大小：" & Math.Round(TotalBytes / 1024 / 1024, 2) & "M  已下载：" & Math.Round(ReceiveBytes / 1024 / 1024, 2) & "M 进度：" & Progress & "% 速度：" & Math.Round((ReceiveBytes - LastReceiveBytes) / 1024, 2) & " kb/s"
        LastReceiveBytes = ReceiveBytes
        ' Reaching 100 percent also enables setup, independent of the completion event.
        If Progress = 100 Then
            Tdown.Enabled = False
            BtSetup.Enabled = True
        End If
    End Sub

    Private Sub DDownSetup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Tdown.Enabled = False
        myWebclient.CancelAsync()
    End Sub


    ''' <summary>
    ''' Must be set before the form loads; the text after its last slash becomes the local file
    ''' name.
    ''' </summary>
    Public UrlFile As String
    Dim idfilename As String
    Private Sub DDownSetup_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If Not My.Computer.FileSystem.DirectoryExists(Mbl.Dirstr & "temp") Then
            My.Computer.FileSystem.CreateDirectory(Mbl.Dirstr & "temp")
        End If
        ' For example, a URL ending in "/pkg/setup.exe" is saved as temp\setup.exe under
        ' Mbl.Dirstr.
        idfilename = Mbl.Dirstr & "temp\" & Mid(UrlFile, InStrRev(UrlFile, "/") + 1)
        ' Attributes are cleared first so a read-only copy can still be deleted; any failure to
        ' delete is ignored.
        If My.Computer.FileSystem.FileExists(idfilename) Then
            SetAttr(idfilename, vbNormal)
            Try
                My.Computer.FileSystem.DeleteFile(idfilename)
            Catch ex As Exception
            End Try
        End If
        myWebclient = New System.Net.WebClient
        myWebclient.DownloadFileAsync(New Uri(UrlFile), idfilename)
        Tdown.Enabled = True
        BtSetup.Enabled = False
        BtCancelorSetup.Text = "取消"
    End Sub
    Private Sub BtSetup_Click(sender As System.Object, e As System.EventArgs) Handles BtSetup.Click
        If MsgBox("更新程序，需要先关闭已经运行的程序，是否继续？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Starts the downloaded file, then closes the main form.
            Process.Start(idfilename)
            Fmain.Close()
        End If
    End Sub




End Class
