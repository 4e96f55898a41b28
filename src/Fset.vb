''' <summary>
''' Defines a settings form whose Load handler sets the loaded flag to True once loading finishes.
''' The selection and check-change handlers have no Handles clause and empty bodies.
''' </summary>
Public Class Fset
    ''' <summary>
    ''' Defaults to False and reads True from the end of Fset_Load onward.
    ''' </summary>
    Dim loaded As Boolean

    Private Sub Fset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first so that it stays False for anything that runs during Load before the final
        ' assignment.
        loaded = False

        loaded = True

    End Sub

    Private Sub Cb切换效果_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub Cb切换速度_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Cb照片停留时间_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Cb照片样式_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub RdOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Rdstay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
