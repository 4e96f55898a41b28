Partial Public Class Fmain
    Inherits System.Windows.Forms.Form

#Region "按键处理"
    ''' <summary>
    ''' The keys the menus name: F1 help, F5 the show button, Esc back to the window.
    ''' </summary>
    Public Sub PKey(ByVal iModifiers As Keys, ByVal iKey As Keys)
        Select Case iKey
            Case Keys.F1
                THelp说明_Click(Nothing, Nothing)
            Case Keys.F5
                ToolSecondShowFull_ButtonClick(Nothing, Nothing)
            Case Keys.Escape
                If ExBk.Visible Or Me.FormBorderStyle = FormBorderStyle.None Then 窗口模式ToolStripMenuItem_Click(Nothing, Nothing)
        End Select
    End Sub
#End Region
End Class
