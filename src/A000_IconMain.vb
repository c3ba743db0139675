''' <summary>
''' The main window: one button for each category window. Opening one minimises this window, and
''' closing this window ends the program.
''' </summary>
Public Class A000_IconMain
    ''' <summary>
    ''' Minimises this window first, then shows the category form. Each argument is a default form
    ''' instance, so a category window that disposed itself is replaced by a fresh one on the next
    ''' click, while one that was only hidden is shown again as it was.
    ''' </summary>
    Private Sub 開啟(ByVal Category As Form)
        Me.WindowState = FormWindowState.Minimized
        Category.Show()
    End Sub

    ''' <summary>
    ''' Every button handler below only passes its own form to 開啟.
    ''' </summary>
    Private Sub Btn盒型_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn盒型.Click
        開啟(BA000_Box)
    End Sub

    Private Sub Btn外箱_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn外箱.Click
        開啟(BA001_外箱)
    End Sub

    Private Sub Btn書本_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn書本.Click
        開啟(BA001_書本)
    End Sub

    Private Sub Btn其他稿件_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn其他稿件.Click
        開啟(BA001_其他稿件)
    End Sub

    Private Sub Btn信封_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn信封.Click
        開啟(BA001_信封)
    End Sub

    Private Sub Btn手提袋_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn手提袋.Click
        開啟(BA001_手提袋)
    End Sub

    Private Sub Btn卷宗夾_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn卷宗夾.Click
        開啟(BA001_卷宗夾)
    End Sub

    Private Sub Btn緩衝包材_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn緩衝包材.Click
        開啟(BA001_緩衝包材1)
    End Sub
End Class
