' Partial Windows Forms class that declares the form's designer-managed controls and timers
' together with private state fields, and overrides Dispose. The controls are declared WithEvents
' so event handlers can attach to them through Handles clauses. Dispose releases the component
' container before the base form cleanup runs.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Fmain
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets code in the same assembly reach each control, and WithEvents rebinds any
    ''' Handles-clause handlers whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents TStart As System.Windows.Forms.Timer
    Friend WithEvents TlRegsvr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TUpdata As System.Windows.Forms.Timer
    Friend WithEvents TimerReg As System.Windows.Forms.Timer
    Friend WithEvents LbBible As System.Windows.Forms.Label
    Friend WithEvents TBible As System.Windows.Forms.Timer
    Friend WithEvents TBibleMove As System.Windows.Forms.Timer
    Friend WithEvents PFirstShow As System.Windows.Forms.Panel
    Friend WithEvents Lbh As System.Windows.Forms.Label
    Friend WithEvents Lbd As System.Windows.Forms.Label
    Friend WithEvents Lbf As System.Windows.Forms.Label
    Friend WithEvents Lbc As System.Windows.Forms.Label
    Friend WithEvents Lbe As System.Windows.Forms.Label
    Friend WithEvents Lbb As System.Windows.Forms.Label
    Friend WithEvents Lba As System.Windows.Forms.Label
    Friend WithEvents PanEX As System.Windows.Forms.Panel
    Friend WithEvents Lbex As System.Windows.Forms.Label
    Friend WithEvents TBex As System.Windows.Forms.TrackBar
    Friend WithEvents CkOp As System.Windows.Forms.CheckBox
    Friend WithEvents Tsound As System.Windows.Forms.Timer

    ''' <summary>
    ''' Shared, so a single value is common to every Fmain instance rather than held per form.
    ''' </summary>
    Private Shared iMsg As String
    Private IsPlaying As Boolean '播放状态
    Private BtbmovieTrue As Boolean '画中画
    Private IsBkFile As Boolean '底层背景
    Private BeforeMousePoint As System.Drawing.Point '开始移动播放列表 开始时
    Private AfterMousePoint As System.Drawing.Point '开始移动播放列表 结束时
    Private BshowPMode As Integer '扩展模式idex
    Private BaddI As Integer '扩展模式照片增加数
    Private BaddS As Single '扩展模式移动速度
    Private BpicTimeN As Single '扩展模式每张照片停留时间
    Private ChangePoint As Single '扩展模式切换的yuzhi[1.5秒切换 ]
    Private ChangeN As Integer '扩展模式切换中
    Private SongMove As Integer '歌曲名称移动的距离
    Private SongOldTime As DateTime '歌曲移动计时
    Private BsongDD As Boolean '歌曲名称移动的顺序 True为左半秒
    Private BsongChange As Boolean '歌曲切换的时候
    Private BupdataYes As Boolean '检测到升级
    Private BupdataVer As String '版本号
    Private BupdataWww As String '网址
    Private BupdataMsg As String '留言
    Private BupdataDone As Boolean '升级完毕
    Private SetNetDownYes As Boolean '设置文件是否正确下载
    Private Bbible As String '圣经内容

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base Form disposal still runs if disposing the container
        ' throws.
        Try
            ' The container is disposed only on explicit disposal (disposing True) and only if it
            ' was created; AndAlso short-circuits so a Nothing container is never touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on so the base Form performs its own matching
            ' cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
