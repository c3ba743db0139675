''' <summary>
''' 卷宗夾摺邊型: 卷宗夾標準型 with a fold-over strip E wide on the front cover's top, bottom and
''' right, each strip's ends cut in at 45°.
''' </summary>
Public Class HA002_Frm_卷宗夾摺邊型
    Public Overrides Sub CloseMe()
        BA001_卷宗夾.Show()
        Me.Close()
    End Sub

    Public Overrides Sub Go開始繪製()
        If OpenDRAW() = False Then Exit Sub
        Me.WindowState = FormWindowState.Minimized
        Dim W As Single = Val(TxtW.Text) / 10
        Dim H As Single = Val(TxtH.Text) / 10
        Dim S As Single = Val(TxtS.Text) / 10
        Dim E As Single = Val(TxtE.Text) / 10
        SetNewPage()
        卷宗夾繪製(Me, W, H, S, E)
        全螢幕預覽()
    End Sub
End Class
